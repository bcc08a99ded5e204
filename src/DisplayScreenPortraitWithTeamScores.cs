/*
 * A portrait scoreboard screen control that shows the main clock, both player scores, the period,
 * the match number, the weight and both team scores on LED controls placed in a 540x960 layout.
 * The constructor creates one handler per LED field and links each handler to a formatted source
 * and a controller on the scoreboard. It also builds picture appliers and text autosizers, then
 * calls ApplyOptions, which copies texts, colours, fonts and key settings from the scoreboard
 * options onto the controls. Resize handlers stretch the recorded layout to the new size. Focus
 * events on the LED fields move a highlight frame, and the Disposed handler tears down every
 * handler the constructor created.
 */
using System;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using static GALRARIX.Common.VideoPlayer;
using GALRARIX.OptionsModular;
using Microsoft.VisualBasic.PowerPacks;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.NumberComponents;
using GALRARIX.TimeComponents;
using static GALRARIX.TimeComponents.Clock;
using GALRARIX.StringComponents;
using GALRARIX.Common;
using GALRARIX.Stretch;
using GALRARIX.OptionsModularUI;
using GALRARIX.LED;

namespace Wrestling_Scoreboard_Standard
{
    internal partial class DisplayScreenPortraitWithTeamScores : ScoreboardScreenControlBase
    {
        /// <summary>
        /// The scoreboard that owns all the data sources and options. It is set after
        /// InitializeComponent and set back to null in the Disposed handler.
        /// </summary>
        private WrestlingScoreboardStandard m_oScoreboard;
        /// <summary>
        /// Stores the control bounds taken right after InitializeComponent and rescales them on
        /// resize. StretchContents checks it for null because SizeChanged is hooked before
        /// InitializeComponent, which sets Size, so the handler can run before this field is
        /// assigned.
        /// </summary>
        private Stretch m_oStretch;
        /// <summary>
        /// Used as a Cover/Uncover pair around the bulk updates in ApplyOptions and
        /// StretchContents.
        /// </summary>
        private RedrawCover m_oCover;

        /// <summary>
        /// Maps each main clock source enum value to an option. Selecting a source calls
        /// MainClockSourceSelector_SetSource, which points m_oMainClockHandler at that option's
        /// source and controller.
        /// </summary>
        private SourceSelector<WrestlingScoreboardStandard.MainClockSourceEnum, MainClockSourceOption> m_oMainClockSourceSelector;

        /// <summary>
        /// Backing fields for the handler properties declared in the designer part. Only the
        /// created-by watcher's property setter hooks an event; the others only store the value.
        /// </summary>
        private TimeHandler _m_oMainClockHandler;

        private NumberHandler _m_oLeftPlayerScoreHandler;

        private NumberHandler _m_oMatchNumberHandler;

        private NumberHandler _m_oLeftTeamScoreHandler;

        private NumberHandler _m_oRightPlayerScoreHandler;

        private NumberHandler _m_oWeightHandler;

        private NumberHandler _m_oRightTeamScoreHandler;

        private NumberHandler _m_oPeriodHandler;
        /// <summary>
        /// Acts as the period handler's controller instead of a controller taken straight from the
        /// scoreboard. Its Scoreboard must be set before it is used.
        /// </summary>
        private PeriodControllerFrontend m_oPeriodController;
        /// <summary>
        /// Its DataChanged event, hooked by the property setter, copies each new string into
        /// lblCreatedBy.
        /// </summary>
        private SourceGenericWatcher<string> _m_oCreatedByWatcher;

        private GALRARIX.Common.VideoPlayer.ExternalController _m_oVideoPlayerController;

        /// <summary>
        /// Holds one applier per picture option. It is disposed in the Disposed handler.
        /// </summary>
        private FileOptionApplierList m_oFileOptionAppliers;

        /// <summary>
        /// Each TextAutoSize groups labels whose fonts are refreshed together: player names,
        /// period, match number with weight, and team names.
        /// </summary>
        private TextAutoSize m_oAutoSizePlayerScore;
        private TextAutoSize m_oAutoSizePeriod;
        private TextAutoSize m_oAutoSizeMatchNumberWeight;
        private TextAutoSize m_oAutoSizeTeamScore;

        /// <summary>
        /// The order matters. Event hooks and helper objects come first, then InitializeComponent
        /// creates the controls. The stretch baseline is recorded before options can change
        /// anything. Handlers are bound to the LED controls next, and ApplyOptions runs last once
        /// every object it touches exists.
        /// </summary>
        public DisplayScreenPortraitWithTeamScores(WrestlingScoreboardStandard TheScoreboard)
            : base(TheScoreboard)
        {
            this.Disposed += DisplayScreenPortraitWithTeamScores_Disposed;
            this.SizeChanged += DisplayScreenPortraitWithTeamScores_SizeChanged;
            this.CodeResizingChanged += DisplayScreenPortraitWithTeamScores_CodeResizingChanged;
            this.IsFormActiveChanged += DisplayScreenPortraitWithTeamScores_IsFormActiveChanged;

            // The selector gets only the callback here. Sources are added after the clock handler
            // exists, because the callback writes into that handler.
            this.m_oMainClockSourceSelector = new SourceSelector<WrestlingScoreboardStandard.MainClockSourceEnum, MainClockSourceOption>(
                new SourceSelector<WrestlingScoreboardStandard.MainClockSourceEnum, MainClockSourceOption>.SetSourceDelegate(this.MainClockSourceSelector_SetSource));


            // The clock shows minutes and seconds, changes in minute units and takes multi-digit
            // entry.
            this.m_oMainClockHandler = new TimeHandler(TimeHandler.TimeModeEnum.MinutesSeconds, TimeHandler.TimeChangeUnitEnum.Minutes, TimeHandler.TimeChangeEntryModeEnum.MultiDigit);
            this.m_oLeftPlayerScoreHandler = new NumberHandler(true, false);
            this.m_oMatchNumberHandler = new NumberHandler(true, false);
            this.m_oLeftTeamScoreHandler = new NumberHandler(true, false);
            this.m_oRightPlayerScoreHandler = new NumberHandler(true, false);
            this.m_oWeightHandler = new NumberHandler(true, false);
            this.m_oRightTeamScoreHandler = new NumberHandler(true, false);
            this.m_oPeriodHandler = new NumberHandler(true, false);
            this.m_oPeriodController = new PeriodControllerFrontend();
            this.m_oCreatedByWatcher = new SourceGenericWatcher<string>();
            this.m_oFileOptionAppliers = new FileOptionApplierList();

            //This call is required by the Windows Form Designer.
            this.InitializeComponent();

            this.m_oScoreboard = TheScoreboard;
            // Registers this screen with the scoreboard through a weak reference rather than a
            // strong one.
            m_oScoreboard.RegisterWeakReference(this);
            Control TheControl = this;
            Microsoft.VisualBasic.Collection TheStretchExclusions = null;
            // Stretch takes its arguments by ref, so `this` is first copied to a local. A null
            // exclusions collection means no control is left out.
            this.m_oStretch = new Stretch(ref TheControl, ref TheStretchExclusions);
            // Records the designer layout as the baseline that StretchProps scales from.
            this.m_oStretch.RecordProps();
            // Resets the local, because the ref call could have replaced it, before passing it to
            // RedrawCover.
            TheControl = this;
            this.m_oCover = new RedrawCover(ref TheControl);

            //Add main clock source options
            this.m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.PeriodTime, new MainClockSourceOption(this.m_oScoreboard.PeriodTimeFormatted, this.m_oScoreboard.PeriodTimeController, "Game Clock", this.m_oScoreboard.PeriodTime, MainClockSourceOption.ConstantRunningStateEnum.None));
            this.m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.Timeout, new MainClockSourceOption(this.m_oScoreboard.TimeoutTimeFormatted, null, "Timeout", this.m_oScoreboard.TimeoutTime, MainClockSourceOption.ConstantRunningStateEnum.None));
            this.m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.TimeOfDay, new MainClockSourceOption(this.m_oScoreboard.TimeOfDay, null, "Time of Day", null, MainClockSourceOption.ConstantRunningStateEnum.None));
            // Setting the current source from the scoreboard's MainClockSource selects one of the
            // three options above and, through the callback, binds the clock handler.
            this.m_oMainClockSourceSelector.CurrentSourceSource = this.m_oScoreboard.MainClockSource;

            //Connect the handlers to the scoreboard object
            LEDTime TheMainClock = this.ledtMainClock;
            // The LED control is passed by ref through a local, because a property cannot be
            // passed by ref. Assigning it back runs the property setter, which removes and re-adds
            // the highlight Enter/Leave hooks on whatever instance comes back.
            this.m_oMainClockHandler.AddLEDTime(ref TheMainClock);
            this.ledtMainClock = TheMainClock;

            LEDNumber TheNumber;

            // Each number field follows the same steps: set Source, set Controller, then add the
            // LED control by ref and assign it back through its property so the highlight hooks
            // stay attached.
            this.m_oLeftPlayerScoreHandler.Source = m_oScoreboard.Team1PlayerScoreFormatted;
            this.m_oLeftPlayerScoreHandler.Controller = m_oScoreboard.Team1PlayerScoreController;
            TheNumber = this.lednLeftPlayerScore;
            this.m_oLeftPlayerScoreHandler.AddLEDNumber(ref TheNumber);
            this.lednLeftPlayerScore = TheNumber;

            this.m_oMatchNumberHandler.Source = m_oScoreboard.MatchNumberFormatted;
            this.m_oMatchNumberHandler.Controller = m_oScoreboard.MatchNumberController;
            TheNumber = this.lednMatchNumber;
            this.m_oMatchNumberHandler.AddLEDNumber(ref TheNumber);
            this.lednMatchNumber = TheNumber;

            this.m_oLeftTeamScoreHandler.Source = m_oScoreboard.Team1TeamScoreFormatted;
            this.m_oLeftTeamScoreHandler.Controller = m_oScoreboard.Team1TeamScoreController;
            TheNumber = this.lednLeftTeamScore;
            this.m_oLeftTeamScoreHandler.AddLEDNumber(ref TheNumber);
            this.lednLeftTeamScore = TheNumber;

            this.m_oRightPlayerScoreHandler.Source = m_oScoreboard.Team2PlayerScoreFormatted;
            this.m_oRightPlayerScoreHandler.Controller = m_oScoreboard.Team2PlayerScoreController;
            TheNumber = this.lednRightPlayerScore;
            this.m_oRightPlayerScoreHandler.AddLEDNumber(ref TheNumber);
            this.lednRightPlayerScore = TheNumber;

            this.m_oWeightHandler.Source = m_oScoreboard.WeightFormatted;
            this.m_oWeightHandler.Controller = m_oScoreboard.WeightController;
            TheNumber = this.lednWeight;
            this.m_oWeightHandler.AddLEDNumber(ref TheNumber);
            this.lednWeight = TheNumber;

            this.m_oRightTeamScoreHandler.Source = m_oScoreboard.Team2TeamScoreFormatted;
            this.m_oRightTeamScoreHandler.Controller = m_oScoreboard.Team2TeamScoreController;
            TheNumber = this.lednRightTeamScore;
            this.m_oRightTeamScoreHandler.AddLEDNumber(ref TheNumber);
            this.lednRightTeamScore = TheNumber;

            // The period controller needs the scoreboard before the period handler is given it as
            // its controller.
            this.m_oPeriodController.Scoreboard = m_oScoreboard;
            this.m_oPeriodHandler.Source = m_oScoreboard.PeriodFormatted;
            this.m_oPeriodHandler.Controller = m_oPeriodController;
            TheNumber = this.lednPeriod;
            this.m_oPeriodHandler.AddLEDNumber(ref TheNumber);
            this.lednPeriod = TheNumber;


            // Setting Source on the watcher lets the label follow the scoreboard's created-by text
            // through DataChanged.
            this.m_oCreatedByWatcher.Source = m_oScoreboard.CreatedBy;

            //Connect the video player
            this.m_oVideoPlayerController = m_oScoreboard.VideoPlayerController;

            //Make picture appliers
            this.m_oFileOptionAppliers.Add(new FileOptionApplier(m_oScoreboard.Options.PictureScoreboardLogo, this.picScoreboardLogo, FileOptionApplier.PictureBoxPropertyEnum.ImageLocation));
            // The two top pictures use a wrapped callback, so every change to either path also
            // recalculates whether the top pictures are shown.
            this.m_oFileOptionAppliers.Add(new FileOptionApplier(m_oScoreboard.Options.PictureTopLeftPicture, this.CreateTopPictureFileApplierCallback(this.picPictureTopLeftPicture)));
            this.m_oFileOptionAppliers.Add(new FileOptionApplier(m_oScoreboard.Options.PictureTopRightPicture, this.CreateTopPictureFileApplierCallback(this.picPictureTopRightPicture)));

            //Make autoresizers
            this.m_oAutoSizePlayerScore = new TextAutoSize(false, new Control[] { this.lblLeftPlayerScore, this.lblRightPlayerScore });
            this.m_oAutoSizeMatchNumberWeight = new TextAutoSize(false, new Control[] { this.lblMatchNumber, this.lblWeight });
            this.m_oAutoSizePeriod = new TextAutoSize(false, new Control[] { this.lblPeriod });
            this.m_oAutoSizeTeamScore = new TextAutoSize(false, new Control[] { this.lblLeftTeamScore, this.lblRightTeamScore });

            // Options are applied before the border is sized, and the border is sized from the
            // clock's current bounds.
            this.ApplyOptions();
            this.UpdateMainClockBorder();


            //SELECT KEYS (ARROW KEYS)
            PreviewKeyDownEventHandler TheHandler = new PreviewKeyDownEventHandler(UIHelper.ArrowKeys_PreviewKeyDown);
            // Adds the arrow-key preview handler to this control and its children. Forms,
            // PowerPacks shapes and TriangleShape controls are skipped.
            CommonFunctions.AddPreviewKeyDownHandlerToContainerAndChildren(TheHandler, this, new Type[] { typeof(System.Windows.Forms.Form), typeof(Shape), typeof(TriangleShape) }, null);
        }

        /// <summary>
        /// Builds a callback that first does the standard ImageLocation assignment on the given
        /// PictureBox and then updates top picture visibility. The visibility step reads both
        /// pictures, so it must run after the path is stored.
        /// </summary>
        private FileOptionApplier.ApplyDelegate CreateTopPictureFileApplierCallback(PictureBox ThePictureBox)
        {
            FileOptionApplier.ApplyDelegate BasicCallback = FileOptionApplier.CreateApplyCallbackForPictureBox(ThePictureBox, GALRARIX.OptionsModularUI.FileOptionApplier.PictureBoxPropertyEnum.ImageLocation);

            return delegate (FileOptionApplier sender, string TheUseFilePath)
                       {
                           BasicCallback(sender, TheUseFilePath);
                           UpdateTopContentVisible();
                       };
        }

        private void UpdateTopContentVisible()
        {
            // Both pictures are hidden only when both paths are null or empty. For example, a left
            // path with an empty right path still shows both boxes, and the empty one just draws
            // nothing.
            bool IsContentVisible = !(string.IsNullOrEmpty(picPictureTopLeftPicture.ImageLocation) && string.IsNullOrEmpty(picPictureTopRightPicture.ImageLocation));
            picPictureTopLeftPicture.Visible = IsContentVisible;
            picPictureTopRightPicture.Visible = IsContentVisible;
        }

        /// <summary>
        /// Runs once from the constructor and is marked as an override, so the base class may also
        /// call it when options change. Everything between Cover and Uncover is applied under the
        /// cover.
        /// </summary>
        protected override void ApplyOptions()
        {
            // This collection is later filled and used as the exclusion list for the Label
            // ForeColor pass.
            Microsoft.VisualBasic.Collection TheAdjustableObjects = new Microsoft.VisualBasic.Collection();

            this.m_oCover.Cover();

            ScoreboardOptions Options = m_oScoreboard.Options;
            this.lblLeftPlayerScore.Text = Options.TextTeam1Player.Value;
            this.lblRightPlayerScore.Text = Options.TextTeam2Player.Value;
            this.lblPeriod.Text = Options.TextPeriod.Value;
            this.lblMatchNumber.Text = Options.TextMatchNumber.Value;
            this.lblWeight.Text = Options.TextWeight.Value;
            this.lblLeftTeamScore.Text = Options.Team1.Name.Value;
            this.lblRightTeamScore.Text = Options.Team2.Name.Value;

            // SetProperty takes every argument by ref, so each value is first placed in a local.
            // Here it sets BackColor on every LEDNumber inside this container, and the next block
            // does the same for LEDTime.
            Control TheContainer = this;
            Type TheType = typeof(LEDNumber);
            string ThePropertyName = "BackColor";
            object TheValue = Options.ColorNumberBackground.Value;
            Microsoft.VisualBasic.Collection TheExclusions = null;
            CommonFunctions.SetProperty(ref TheContainer, ref TheType, ref ThePropertyName, ref TheValue, ref TheExclusions);

            TheContainer = this;
            TheType = typeof(LEDTime);
            ThePropertyName = "BackColor";
            TheValue = Options.ColorNumberBackground.Value;
            TheExclusions = null;
            CommonFunctions.SetProperty(ref TheContainer, ref TheType, ref ThePropertyName, ref TheValue, ref TheExclusions);

            // The indicator panels get the same background as the LED digits.
            this.pnlLeftIndicators.BackColor = Options.ColorNumberBackground.Value;
            this.pnlRightIndicators.BackColor = Options.ColorNumberBackground.Value;

            this.lblLeftPlayerScore.ForeColor = Options.ColorTeam1PlayerName.Value;
            this.lblRightPlayerScore.ForeColor = Options.ColorTeam2PlayerName.Value;
            this.lblLeftTeamScore.ForeColor = Options.ColorTeam1Name.Value;
            this.lblRightTeamScore.ForeColor = Options.ColorTeam2Name.Value;

            // The top content display and the four name labels are excluded from the general Label
            // ForeColor pass. They keep the per-team colours set just above, and the content
            // display is set on its own at 1478.
            TheAdjustableObjects.Clear();
            TheAdjustableObjects.Add(this.cdTopDisplayContent);
            TheAdjustableObjects.Add(this.lblLeftPlayerScore);
            TheAdjustableObjects.Add(this.lblRightPlayerScore);
            TheAdjustableObjects.Add(this.lblLeftTeamScore);
            TheAdjustableObjects.Add(this.lblRightTeamScore);

            TheContainer = this;
            TheType = typeof(Label);
            ThePropertyName = "ForeColor";
            TheValue = Options.ColorTextAndBorders.Value;
            CommonFunctions.SetProperty(ref TheContainer, ref TheType, ref ThePropertyName, ref TheValue, ref TheAdjustableObjects);

            this.cdTopDisplayContent.ForeColor = Options.ColorTextAndBorders.Value;
            this.shpMainClockBorder.BorderColor = Options.ColorTextAndBorders.Value;

            // The clock separators use the same colour as the clock digits, which replaces the
            // white set by the designer.
            this.ledtMainClock.ForeColor = Options.ColorPeriodClock.Value;
            this.ledtMainClock.SeparatorColor = Options.ColorPeriodClock.Value;

            this.lednLeftPlayerScore.ForeColor = Options.ColorTeam1Score.Value;
            this.lednRightPlayerScore.ForeColor = Options.ColorTeam2Score.Value;
            this.lednPeriod.ForeColor = Options.ColorPeriod.Value;
            this.lednMatchNumber.ForeColor = Options.ColorMatchNumber.Value;
            this.lednWeight.ForeColor = Options.ColorWeight.Value;
            this.lednLeftTeamScore.ForeColor = Options.ColorTeam1Score.Value;
            this.lednRightTeamScore.ForeColor = Options.ColorTeam2Score.Value;


            // AdjustFont works on a ref local and the result is assigned back to the control. The
            // match number, weight and period headers all use the same option.
            System.Drawing.Font TheFont = this.lblLeftPlayerScore.Font;
            UIHelper.AdjustFont(ref TheFont, Options.FontTeam1PlayerName.Value);
            this.lblLeftPlayerScore.Font = TheFont;
            TheFont = this.lblRightPlayerScore.Font;
            UIHelper.AdjustFont(ref TheFont, Options.FontTeam2PlayerName.Value);
            this.lblRightPlayerScore.Font = TheFont;
            TheFont = this.cdTopDisplayContent.MessageFont;
            UIHelper.AdjustFont(ref TheFont, Options.FontScoreboardTitle.Value);
            this.cdTopDisplayContent.MessageFont = TheFont;
            TheFont = this.lblPeriod.Font;
            UIHelper.AdjustFont(ref TheFont, Options.FontOtherFieldHeaders.Value);
            this.lblPeriod.Font = TheFont;
            TheFont = this.lblMatchNumber.Font;
            UIHelper.AdjustFont(ref TheFont, Options.FontOtherFieldHeaders.Value);
            this.lblMatchNumber.Font = TheFont;
            TheFont = this.lblLeftTeamScore.Font;
            UIHelper.AdjustFont(ref TheFont, Options.FontTeam1Name.Value);
            this.lblLeftTeamScore.Font = TheFont;
            TheFont = this.lblRightTeamScore.Font;
            UIHelper.AdjustFont(ref TheFont, Options.FontTeam2Name.Value);
            this.lblRightTeamScore.Font = TheFont;
            TheFont = this.lblWeight.Font;
            UIHelper.AdjustFont(ref TheFont, Options.FontOtherFieldHeaders.Value);
            this.lblWeight.Font = TheFont;

            // The autosizers run after the font options are applied, so they start from the new
            // fonts.
            this.RefreshTextAutoSizes();

            this.cdTopDisplayContent.Options = Options.TopDisplayContent;

            TheExclusions = null;
            // Switches the digit style of the LED controls inside this container, with no
            // exclusions.
            CommonFunctions.SetDigitType(this, Options.DigitType.Value, ref TheExclusions);

            // The clear key is set on all seven number handlers. The main clock handler is not
            // given one here.
            this.m_oLeftPlayerScoreHandler.ClearKey = Options.KeyClearValue.Value;
            this.m_oMatchNumberHandler.ClearKey = Options.KeyClearValue.Value;
            this.m_oLeftTeamScoreHandler.ClearKey = Options.KeyClearValue.Value;
            this.m_oRightPlayerScoreHandler.ClearKey = Options.KeyClearValue.Value;
            this.m_oWeightHandler.ClearKey = Options.KeyClearValue.Value;
            this.m_oRightTeamScoreHandler.ClearKey = Options.KeyClearValue.Value;
            this.m_oPeriodHandler.ClearKey = Options.KeyClearValue.Value;

            this.ctlHighlight.BackColor = Options.SelectedElementDisplayScreenColor.Value;
            this.ctlHighlight.Thickness = Options.SelectedElementDisplayScreenThickness.Value;
            // The new highlight colour and thickness are set before visibility and placement are
            // recalculated.
            this.UpdateHighlightVisible();

            Options = null;

            // Options can leave the focused control unable to take focus, so focus is moved on
            // when that happens.
            this.UpdateActiveControl();

            this.m_oCover.Uncover();
        }

        private void UpdateActiveControl()
        {
            // A null ActiveControl leaves focus alone. Otherwise the search moves forward over tab
            // stops only, not into nested children, and wraps around.
            if (this.ActiveControl != null && !this.ActiveControl.CanFocus)
            {
                this.SelectNextControl(this.ActiveControl, true, true, false, true);
            }
        }

        private void UpdateHighlightVisible()
        {
            // The highlight is shown only when the option is enabled and the form is active.
            // UpdateHighlightVisible is called again each time the form's active state changes.
            this.ctlHighlight.HideHighlight = !(m_oScoreboard.Options.SelectedElementDisplayScreenEnabled.Value && this.IsFormActive);
            // Passing null tells the highlight to re-evaluate its current placement instead of
            // selecting a new element.
            this.ctlHighlight.SelectedElement(null, false);
        }

        /// <summary>
        /// Disposes every handler, controller, watcher and applier the constructor created. The
        /// video player controller came from the scoreboard, so only the reference to it is
        /// dropped.
        /// </summary>
        private void DisplayScreenPortraitWithTeamScores_Disposed(object sender, EventArgs e)
        {
            this.m_oMainClockSourceSelector.Dispose();
            this.m_oMainClockHandler.Dispose();
            this.m_oLeftPlayerScoreHandler.Dispose();
            this.m_oMatchNumberHandler.Dispose();
            this.m_oLeftTeamScoreHandler.Dispose();
            this.m_oRightPlayerScoreHandler.Dispose();
            this.m_oWeightHandler.Dispose();
            this.m_oRightTeamScoreHandler.Dispose();
            this.m_oPeriodHandler.Dispose();
            this.m_oPeriodController.Dispose();
            this.m_oCreatedByWatcher.Dispose();
            this.m_oVideoPlayerController = null;

            this.m_oFileOptionAppliers.Dispose();

            this.m_oScoreboard = null;
        }

        /// <summary>
        /// Resizes made while CodeResizing is true are skipped here. They are handled once, when
        /// CodeResizingChanged reports that code resizing has ended.
        /// </summary>
        private void DisplayScreenPortraitWithTeamScores_SizeChanged(object sender, EventArgs e)
        {
            if (!CodeResizing)
            {
                this.StretchContents();
            }
        }

        private void DisplayScreenPortraitWithTeamScores_CodeResizingChanged(ScoreboardScreenControlBase sender, bool IsCodeResizing)
        {
            if (IsCodeResizing)
            {
                // Stores the size at the start of a code resize, so the end of the resize can tell
                // whether anything changed.
                this.m_CodeResizingSize = this.ClientSize;
            }
            else if (this.m_CodeResizingSize != this.ClientSize)
            {
                // Stretches only if the final size differs. For example, 540x960 to 1080x1920
                // gives one stretch, while returning to 540x960 gives none.
                this.StretchContents();
            }
        }

        private System.Drawing.Size m_CodeResizingSize;

        /// <summary>
        /// Stretches this control and its contents based on the stretch state and current size of the form.
        /// This must only be called from this class' resizing handlers.
        /// </summary>
        private void StretchContents()
        {
            if (m_oStretch != null)
            {
                this.m_oCover.Cover();
                // The background is gray while StretchProps moves the controls and is set back to
                // Transparent before uncovering.
                this.BackColor = Color.Gray;

                Microsoft.VisualBasic.Collection TheExclusions = null;
                m_oStretch.StretchProps(ref TheExclusions);

                // After stretching, the border is resized around the clock's new bounds, the
                // autosizers fit the label fonts to the new label sizes, and the highlight is
                // re-placed on the selected element.
                this.UpdateMainClockBorder();
                this.RefreshTextAutoSizes();
                this.ctlHighlight.SelectedElement(null, false);

                this.BackColor = Color.Transparent;
                this.m_oCover.Uncover();
            }
        }

        private void RefreshTextAutoSizes()
        {
            if (this.m_oAutoSizePlayerScore != null)
            {
                this.m_oAutoSizePlayerScore.RefreshFont();
            }
            if (this.m_oAutoSizePeriod != null)
            {
                this.m_oAutoSizePeriod.RefreshFont();
            }
            if (this.m_oAutoSizeMatchNumberWeight != null)
            {
                this.m_oAutoSizeMatchNumberWeight.RefreshFont();
            }
            if (this.m_oAutoSizeTeamScore != null)
            {
                this.m_oAutoSizeTeamScore.RefreshFont();
            }
        }

        private void HighlightElement_Enter(object sender, EventArgs e)
        {
            // Moves the highlight onto the LED control that just got focus. The property setters
            // hook this handler only on the LED fields.
            this.ctlHighlight.SelectedElement((Control)sender, false);
        }

        private void HighlightElement_Leave(object sender, EventArgs e)
        {
            // Tells the highlight that the control losing focus is no longer selected.
            this.ctlHighlight.ElementNotSelected((Control)sender);
        }

        private void DisplayScreenPortraitWithTeamScores_IsFormActiveChanged(ScoreboardScreenControlBase sender, bool IsFormActive)
        {
            this.UpdateHighlightVisible();
        }

        private void m_oCreatedByWatcher_DataChanged(SourceGenericWatcher<string> sender, string NewData)
        {
            this.lblCreatedBy.Text = NewData;
        }

        private void UpdateMainClockBorder()
        {
            // Keeps the same gap on every side of the clock. With the designer values, the clock
            // is at (128,91) and sized 284x102 and the border is at (120,83), so the width is
            // 284+2*8=300 and the height is 102+2*8=118.
            shpMainClockBorder.Size = new Size(ledtMainClock.Width + 2 * (ledtMainClock.Left - shpMainClockBorder.Left), ledtMainClock.Height + 2 * (ledtMainClock.Top - shpMainClockBorder.Top));
        }

        /// <summary>
        /// Scales the shapes in ShapeContainer1 by the same factor before the base class scales the
        /// controls. The shapes always use BoundsSpecified.All, and the container goes through a
        /// local because ScaleShapes takes it by ref.
        /// </summary>
        protected override void ScaleControl(System.Drawing.SizeF factor, System.Windows.Forms.BoundsSpecified specified)
        {
            if (ShapeContainer1 != null)
            {
                ShapeContainer TheShapeContainer = ShapeContainer1;
                CommonFunctions.ScaleShapes(ref TheShapeContainer, factor, BoundsSpecified.All);
                ShapeContainer1 = TheShapeContainer;
            }
            base.ScaleControl(factor, specified);
        }
    }
}
