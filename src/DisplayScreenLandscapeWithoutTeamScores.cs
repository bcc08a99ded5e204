/*
 * Shows a landscape scoreboard screen as a user control: one LED clock, two player scores, match
 * number, weight and period, each bound to data on the scoreboard object passed to the
 * constructor. The constructor creates one handler per LED, builds the designer layout, then links
 * each handler to a scoreboard source and controller. It applies the display options, sizes the
 * clock border, and adds arrow-key handling. Size changes rescale every element from proportions
 * recorded once at construction, unless the base class reports a code-driven resize, which is
 * handled once it ends. The Disposed handler releases the handlers and drops the scoreboard
 * reference.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.PowerPacks;
using GALRARIX.Common;
using GALRARIX.LED;
using GALRARIX.OptionsModularUI;
using GALRARIX.StringComponents;
using GALRARIX.TimeComponents;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.NumberComponents;
using GALRARIX.OptionsModular;

namespace Wrestling_Scoreboard_Standard
{
	/// <summary>
	/// Marked as designer generated, so InitializeComponent and the control fields below belong to
	/// the Windows Forms designer layout.
	/// </summary>
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	internal class DisplayScreenLandscapeWithoutTeamScores : ScoreboardScreenControlBase
	{
		//Registers the form, records stretchable properties, applies the options, and sets up the clock.
		public DisplayScreenLandscapeWithoutTeamScores(WrestlingScoreboardStandard TheScoreboard) : base(TheScoreboard)
		{

			// Subscribed first, so base-class events are handled as soon as construction starts.
			CodeResizingChanged += DisplayScreenLandscapeWithoutTeamScores_CodeResizingChanged;

			IsFormActiveChanged += DisplayScreenLandscapeWithoutTeamScores_IsFormActiveChanged;

			Disposed += DisplayScreenLandscapeWithoutTeamScores_Disposed;

			SizeChanged += DisplayScreenLandscapeWithoutTeamScores_SizeChanged;

			// The selector calls m_oMainClockSourceSelector_SelectSource to rewire the main clock
			// handler whenever a source is chosen.
			m_oMainClockSourceSelector = new SourceSelector<WrestlingScoreboardStandard.MainClockSourceEnum, MainClockSourceOption>(new SourceSelector<WrestlingScoreboardStandard.MainClockSourceEnum, MainClockSourceOption>.SetSourceDelegate(m_oMainClockSourceSelector_SelectSource));
			// The handlers exist before InitializeComponent, but each can only be attached to its
			// LED after the LED controls are created below.
			m_oMainClockHandler = new TimeHandler(TimeHandler.TimeModeEnum.MinutesSeconds, TimeHandler.TimeChangeUnitEnum.Minutes, TimeHandler.TimeChangeEntryModeEnum.MultiDigit);
			m_oLeftPlayerScoreHandler = new NumberHandler(true);
			m_oMatchNumberHandler = new NumberHandler(true);
			m_oRightPlayerScoreHandler = new NumberHandler(true);
			m_oWeightHandler = new NumberHandler(true);
			m_oPeriodHandler = new NumberHandler(true);
			m_oPeriodController = new PeriodControllerFrontend();
			m_oCreatedByWatcher = new SourceGenericWatcher<string>();
			m_oCreatedByWatcher.DataChanged += m_oCreatedByWatcher_DataChanged;
			m_oFileOptionAppliers = new GALRARIX.OptionsModularUI.FileOptionApplierList();

			//This call is required by the Windows Form Designer.
			InitializeComponent();

			// Must be set before ApplyOptions and the source bindings below, since they all read
			// options and data from the scoreboard.
			m_oScoreboard = TheScoreboard;

			m_oScoreboard.RegisterWeakReference(this);

			// Locals are used because the Stretch constructor takes its arguments by ref; a null
			// exclusion collection passes no exclusions.
			Control StretchControl = this;
			Collection StretchExclusions = null;
			m_oStretch = new GALRARIX.Stretch.Stretch(ref StretchControl, ref StretchExclusions);
			// Proportions are recorded right after InitializeComponent, so every later
			// StretchProps call scales from the designer layout.
			m_oStretch.RecordProps();

			Control CoverControl = this;
			m_oCover = new RedrawCover(ref CoverControl);

			// Only the period-time source carries a controller; the timeout and time-of-day
			// options pass null, so the clock handler gets a null controller when either is
			// selected.
			m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.PeriodTime, new MainClockSourceOption(m_oScoreboard.PeriodTimeFormatted, m_oScoreboard.PeriodTimeController, "Game Clock", m_oScoreboard.PeriodTime, MainClockSourceOption.ConstantRunningStateEnum.None));
			m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.Timeout, new MainClockSourceOption(m_oScoreboard.TimeoutTimeFormatted, null, "Timeout", m_oScoreboard.TimeoutTime, MainClockSourceOption.ConstantRunningStateEnum.None));
			m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.TimeOfDay, new MainClockSourceOption(m_oScoreboard.TimeOfDay, null, "Time of Day", null, MainClockSourceOption.ConstantRunningStateEnum.None));
			// Picks the clock source the scoreboard currently names, which runs the select
			// callback and binds the clock handler.
			m_oMainClockSourceSelector.CurrentSourceSource = m_oScoreboard.MainClockSource;

			m_oMainClockHandler.AddLEDTime(ref ledtMainClock);

			m_oLeftPlayerScoreHandler.Source = m_oScoreboard.Team1PlayerScoreFormatted;
			m_oLeftPlayerScoreHandler.Controller = m_oScoreboard.Team1PlayerScoreController;
			m_oLeftPlayerScoreHandler.AddLEDNumber(ref lednLeftPlayerScore);

			m_oMatchNumberHandler.Source = m_oScoreboard.MatchNumberFormatted;
			m_oMatchNumberHandler.Controller = m_oScoreboard.MatchNumberController;
			m_oMatchNumberHandler.AddLEDNumber(ref lednMatchNumber);

			m_oRightPlayerScoreHandler.Source = m_oScoreboard.Team2PlayerScoreFormatted;
			m_oRightPlayerScoreHandler.Controller = m_oScoreboard.Team2PlayerScoreController;
			m_oRightPlayerScoreHandler.AddLEDNumber(ref lednRightPlayerScore);

			m_oWeightHandler.Source = m_oScoreboard.WeightFormatted;
			m_oWeightHandler.Controller = m_oScoreboard.WeightController;
			m_oWeightHandler.AddLEDNumber(ref lednWeight);

			// The period controller needs the scoreboard before the period handler uses it.
			m_oPeriodController.Scoreboard = m_oScoreboard;
			m_oPeriodHandler.Source = m_oScoreboard.PeriodFormatted;
			m_oPeriodHandler.Controller = m_oPeriodController;
			m_oPeriodHandler.AddLEDNumber(ref lednPeriod);

			m_oCreatedByWatcher.Source = m_oScoreboard.CreatedBy;

			m_oVideoPlayerController = m_oScoreboard.VideoPlayerController;

			// The logo only loads its file, while the two top pictures use a wrapped callback that
			// also updates their visibility.
			m_oFileOptionAppliers.Add(new FileOptionApplier(m_oScoreboard.Options.PictureScoreboardLogo, picScoreboardLogo, FileOptionApplier.PictureBoxPropertyEnum.ImageLocation));
			m_oFileOptionAppliers.Add(new FileOptionApplier(m_oScoreboard.Options.PictureTopLeftPicture, CreateTopPictureFileApplierCallback(picPictureTopLeftPicture)));
			m_oFileOptionAppliers.Add(new FileOptionApplier(m_oScoreboard.Options.PictureTopRightPicture, CreateTopPictureFileApplierCallback(picPictureTopRightPicture)));

			// Built after InitializeComponent because they take the label controls; labels passed
			// together are refreshed as one group.
			m_oAutoSizePlayerScore = new TextAutoSize(false, new Control[] { lblLeftPlayerScore, lblRightPlayerScore });
			m_oAutoSizeMatchNumberWeight = new TextAutoSize(false, new Control[] { lblMatchNumber, lblWeight });
			m_oAutoSizePeriod = new TextAutoSize(false, new Control[] { lblPeriod });

			// Runs after every binding so option values such as the clear key reach handlers that
			// already exist.
			ApplyOptions();

			UpdateMainClockBorder();

			PreviewKeyDownEventHandler ArrowKeyHandler = new PreviewKeyDownEventHandler(UIHelper.ArrowKeys_PreviewKeyDown);

			// Attaches the arrow-key preview handler to this control and its children, except
			// controls of the listed types.
			CommonFunctions.AddPreviewKeyDownHandlerToContainerAndChildren(ArrowKeyHandler, this, new Type[] { typeof(Form), typeof(Shape), typeof(TriangleShape) });
		}

		//Creates an apply callback procedure that adjusts the visibility of the top pictures based on whether these pictures are used
		private GALRARIX.OptionsModularUI.FileOptionApplier.ApplyDelegate CreateTopPictureFileApplierCallback(PictureBox ThePictureBox)
		{
			// The standard picture-box callback sets ImageLocation; the returned delegate runs it
			// and then recomputes whether the top pictures show.
			GALRARIX.OptionsModularUI.FileOptionApplier.ApplyDelegate BasicCallback = FileOptionApplier.CreateApplyCallbackForPictureBox(ThePictureBox, FileOptionApplier.PictureBoxPropertyEnum.ImageLocation);

			return delegate(FileOptionApplier sender, string TheUseFilePath)
			{
				BasicCallback(sender, TheUseFilePath);
				UpdateTopContentVisible();
			};
		}

		//Shows the top pictures if pictures are used
		private void UpdateTopContentVisible()
		{
			// Non-short-circuit OR, so both paths are read; if either picture has a path, both
			// boxes become visible. For example, a left path with an empty right path shows both
			// boxes.
			bool ShowTopPictures = !string.IsNullOrEmpty(picPictureTopLeftPicture.ImageLocation) | !string.IsNullOrEmpty(picPictureTopRightPicture.ImageLocation);

			picPictureTopLeftPicture.Visible = ShowTopPictures;
			picPictureTopRightPicture.Visible = ShowTopPictures;
		}

		//Connects the main clock to the selected clock source
		private void m_oMainClockSourceSelector_SelectSource(MainClockSourceOption SourceOption)
		{
			m_oMainClockHandler.Source = SourceOption.Source;
			m_oMainClockHandler.Controller = SourceOption.Controller;
		}

		//Applies the option values to the control
		protected override void ApplyOptions()
		{
			// Holds the controls that the label color pass must skip.
			Collection Labels = new Collection();

			// Cover and Uncover bracket the whole batch of property changes.
			m_oCover.Cover();

			var TheOptions = m_oScoreboard.Options;
			lblLeftPlayerScore.Text = TheOptions.TextTeam1Player.Value;
			lblRightPlayerScore.Text = TheOptions.TextTeam2Player.Value;
			lblPeriod.Text = TheOptions.TextPeriod.Value;
			lblMatchNumber.Text = TheOptions.TextMatchNumber.Value;
			lblWeight.Text = TheOptions.TextWeight.Value;
			// Applies the number background to every LEDNumber and LEDTime child of this control.
			SetColorProperty(typeof(LEDNumber), "BackColor", TheOptions.ColorNumberBackground, null);
			SetColorProperty(typeof(LEDTime), "BackColor", TheOptions.ColorNumberBackground, null);
			pnlLeftIndicators.BackColor = TheOptions.ColorNumberBackground.Value;
			pnlRightIndicators.BackColor = TheOptions.ColorNumberBackground.Value;
			lblLeftPlayerScore.ForeColor = TheOptions.ColorTeam1PlayerName.Value;
			lblRightPlayerScore.ForeColor = TheOptions.ColorTeam2PlayerName.Value;
			// The player name labels are excluded because they already got their team colors
			// above, and the generic label pass would overwrite them.
			Labels.Clear();
			Labels.Add(cdTopDisplayContent);
			Labels.Add(lblLeftPlayerScore);
			Labels.Add(lblRightPlayerScore);
			SetColorProperty(typeof(Label), "ForeColor", TheOptions.ColorTextAndBorders, Labels);
			cdTopDisplayContent.ForeColor = TheOptions.ColorTextAndBorders.Value;
			shpMainClockBorder.BorderColor = TheOptions.ColorTextAndBorders.Value;
			ledtMainClock.ForeColor = TheOptions.ColorPeriodClock.Value;
			ledtMainClock.SeparatorColor = TheOptions.ColorPeriodClock.Value;
			lednLeftPlayerScore.ForeColor = TheOptions.ColorTeam1Score.Value;
			lednRightPlayerScore.ForeColor = TheOptions.ColorTeam2Score.Value;
			lednPeriod.ForeColor = TheOptions.ColorPeriod.Value;
			lednMatchNumber.ForeColor = TheOptions.ColorMatchNumber.Value;
			lednWeight.ForeColor = TheOptions.ColorWeight.Value;

			// Each font goes through a local because properties cannot be passed by ref; the
			// adjusted font is then assigned back.
			Font AdjustedFont = lblLeftPlayerScore.Font;
			UIHelper.AdjustFont(ref AdjustedFont, TheOptions.FontTeam1PlayerName.Value);
			lblLeftPlayerScore.Font = AdjustedFont;
			AdjustedFont = lblRightPlayerScore.Font;
			UIHelper.AdjustFont(ref AdjustedFont, TheOptions.FontTeam2PlayerName.Value);
			lblRightPlayerScore.Font = AdjustedFont;
			AdjustedFont = cdTopDisplayContent.MessageFont;
			UIHelper.AdjustFont(ref AdjustedFont, TheOptions.FontScoreboardTitle.Value);
			cdTopDisplayContent.MessageFont = AdjustedFont;
			AdjustedFont = lblPeriod.Font;
			UIHelper.AdjustFont(ref AdjustedFont, TheOptions.FontOtherFieldHeaders.Value);
			lblPeriod.Font = AdjustedFont;
			AdjustedFont = lblMatchNumber.Font;
			UIHelper.AdjustFont(ref AdjustedFont, TheOptions.FontOtherFieldHeaders.Value);
			lblMatchNumber.Font = AdjustedFont;
			AdjustedFont = lblWeight.Font;
			UIHelper.AdjustFont(ref AdjustedFont, TheOptions.FontOtherFieldHeaders.Value);
			lblWeight.Font = AdjustedFont;

			// Refreshed after the text and font changes above, because both affect how the labels
			// fit.
			RefreshTextAutoSizes();

			cdTopDisplayContent.Options = TheOptions.TopDisplayContent;

			Collection DigitTypeExclusions = null;
			// Applies the chosen digit type to the LED controls in this container, with no
			// exclusions.
			CommonFunctions.SetDigitType(this, TheOptions.DigitType.Value, ref DigitTypeExclusions);

			var ClearKeyOption = TheOptions.KeyClearValue;
			// The clear key is pushed to the five number handlers only.
			m_oLeftPlayerScoreHandler.ClearKey = ClearKeyOption.Value;
			m_oMatchNumberHandler.ClearKey = ClearKeyOption.Value;
			m_oRightPlayerScoreHandler.ClearKey = ClearKeyOption.Value;
			m_oWeightHandler.ClearKey = ClearKeyOption.Value;
			m_oPeriodHandler.ClearKey = ClearKeyOption.Value;

			ctlHighlight.BackColor = TheOptions.SelectedElementDisplayScreenColor.Value;
			ctlHighlight.Thickness = TheOptions.SelectedElementDisplayScreenThickness.Value;
			// Hides or shows the highlight, which depends on both the enabled option and whether
			// the form is active.
			UpdateHighlightVisible();

			// Run near the end, after options that may have changed which controls can take focus.
			UpdateActiveControl();

			m_oCover.Uncover();
		}

		//Sets a color property on the child controls of the given type and stores the resulting value back into the option
		private void SetColorProperty(Type ControlType, string PropertyName, ColorOption TheOption, Collection Exclusions)
		{
			// Locals exist because SetProperty takes every argument by ref.
			Control Container = this;
			object PropertyValue = TheOption.Value;
			CommonFunctions.SetProperty(ref Container, ref ControlType, ref PropertyName, ref PropertyValue, ref Exclusions);
			// Writes the value from SetProperty back into the option; a null result is stored as
			// default(Color), that is Color.Empty.
			TheOption.Value = PropertyValue == null ? default(Color) : (Color)PropertyValue;
		}

		//Prevents the sizing handles from overlapping over the LEDs which lose focus
		private void UpdateActiveControl()
		{
			// When the focused control can no longer take focus, focus moves forward to the next
			// tab stop, wrapping around and skipping nested controls.
			if (ActiveControl != null && !ActiveControl.CanFocus)
			{
				SelectNextControl(ActiveControl, true, true, false, true);
			}
		}

		//Hides the highlight based on whether the box is checked
		private void UpdateHighlightVisible()
		{
			// The highlight shows only when the option is enabled and the form is active. Enabled
			// with an inactive form hides it, and so does disabled with an active form.
			ctlHighlight.HideHighlight = !(m_oScoreboard.Options.SelectedElementDisplayScreenEnabled.Value && IsFormActive);

			// Clears any current selection so a stale highlight frame is not left behind.
			ctlHighlight.SelectedElement(null, false);
		}

		/// <summary>
		/// Disposes each helper the constructor created. The video controller and scoreboard came
		/// from the scoreboard, so they are only released, not disposed.
		/// </summary>
		private void DisplayScreenLandscapeWithoutTeamScores_Disposed(object sender, EventArgs e)
		{
			m_oMainClockSourceSelector.Dispose();
			m_oMainClockHandler.Dispose();
			m_oLeftPlayerScoreHandler.Dispose();
			m_oMatchNumberHandler.Dispose();
			m_oRightPlayerScoreHandler.Dispose();
			m_oWeightHandler.Dispose();
			m_oPeriodHandler.Dispose();
			m_oPeriodController.Dispose();
			m_oCreatedByWatcher.Dispose();
			m_oVideoPlayerController = null;
			m_oFileOptionAppliers.Dispose();
			m_oScoreboard = null;
		}

		//Performs stretching after resizing the user control
		private void DisplayScreenLandscapeWithoutTeamScores_SizeChanged(object sender, EventArgs e)
		{
			// During a code-driven resize the stretch is deferred, and CodeResizingChanged does it
			// once when the resize ends.
			if (CodeResizing)
				return;
			StretchContents();
		}

		//Once code resizing is complete, performs stretching if the size of the form has been changed
		private void DisplayScreenLandscapeWithoutTeamScores_CodeResizingChanged(ScoreboardScreenControlBase sender, bool IsCodeResizing)
		{
			if (IsCodeResizing)
			{
				// Remembers the client size at the start of the code resize so its end can tell
				// whether anything changed.
				m_CodeResizingSize = ClientSize;
			}
			else
			{
				// Stretches once only if the size differs. For example, 960x540 to 1920x1080
				// stretches one time, while ending at the same size does nothing.
				if (m_CodeResizingSize != ClientSize)
				{
					StretchContents();
				}
			}
		}

		//Stretches the elements of the user control
		private void StretchContents()
		{
			// Null while the constructor has not yet created the Stretch object, for example
			// during designer sizing in InitializeComponent.
			if (m_oStretch != null)
			{
				m_oCover.Cover();
				// The background is gray only while covered and goes back to transparent before
				// Uncover.
				BackColor = Color.Gray;
				Collection StretchExclusions = null;
				m_oStretch.StretchProps(ref StretchExclusions);
				// The clock border and text autosizes depend on the new bounds, so they run after
				// StretchProps.
				UpdateMainClockBorder();
				RefreshTextAutoSizes();
				ctlHighlight.SelectedElement(null, false);
				BackColor = Color.Transparent;
				m_oCover.Uncover();
			}
		}

		/// <summary>
		/// Null checks let this run before the constructor has created the autosize groups.
		/// </summary>
		private void RefreshTextAutoSizes()
		{
			if (m_oAutoSizePlayerScore != null)
			{
				m_oAutoSizePlayerScore.RefreshFont();
			}
			if (m_oAutoSizePeriod != null)
			{
				m_oAutoSizePeriod.RefreshFont();
			}
			if (m_oAutoSizeMatchNumberWeight != null)
			{
				m_oAutoSizeMatchNumberWeight.RefreshFont();
			}
		}

		//Highlights an element upon entering it
		private void HighlightElement_Enter(object sender, EventArgs e)
		{
			// Each LED control's Enter and Leave events are wired to these two handlers in
			// InitializeComponent.
			ctlHighlight.SelectedElement((Control)sender, false);
		}

		//Unhighlights an element upon leaving it
		private void HighlightElement_Leave(object sender, EventArgs e)
		{
			ctlHighlight.ElementNotSelected((Control)sender);
		}

		//Manages changes to the selected element display setting
		private void DisplayScreenLandscapeWithoutTeamScores_IsFormActiveChanged(ScoreboardScreenControlBase sender, bool IsFormActive)
		{
			UpdateHighlightVisible();
		}

		//Manages changes to the Created By field
		private void m_oCreatedByWatcher_DataChanged(SourceGenericWatcher<string> sender, string NewData)
		{
			lblCreatedBy.Text = NewData;
		}

		//Updates the size of the main clock border
		private void UpdateMainClockBorder()
		{
			// Pads the clock on all sides by its designer offset inside the border. At design
			// size: width 284 + 2*(338-330) = 300, height 102 + 2*(91-83) = 118. Checked
			// arithmetic throws OverflowException instead of wrapping.
			shpMainClockBorder.Size = new Size(checked(ledtMainClock.Width + 2 * (ledtMainClock.Left - shpMainClockBorder.Left)), checked(ledtMainClock.Height + 2 * (ledtMainClock.Top - shpMainClockBorder.Top)));
		}

		/// <summary>
		/// Shapes in ShapeContainer1 are scaled by the helper with all bounds, whatever was
		/// specified, before the base class scales the child controls.
		/// </summary>
		protected override void ScaleControl(SizeF factor, BoundsSpecified specified)
		{
			if (ShapeContainer1 != null)
			{
				CommonFunctions.ScaleShapes(ref ShapeContainer1, factor, BoundsSpecified.All);
			}
			base.ScaleControl(factor, specified);
		}

		//UserControl overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components != null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		//Required by the Windows Form Designer
		private IContainer components;

		/// <summary>
		/// Designer layout at 960x540; the LED texts set here are placeholders until the handlers
		/// bind live data.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			picScoreboardLogo = new PictureBox();
			ctlHighlight = new GALRARIX.Common.Highlight();
			pnlRightIndicators = new Panel();
			tsPossessionRight = new TriangleShape();
			pnlLeftIndicators = new Panel();
			tsPossessionLeft = new TriangleShape();
			lblRightPlayerScore = new Label();
			lblLeftPlayerScore = new Label();
			tlpTop = new TableLayoutPanel();
			cdTopDisplayContent = new GALRARIX.Common.ContentDisplay();
			picPictureTopRightPicture = new PictureBox();
			picPictureTopLeftPicture = new PictureBox();
			ledtMainClock = new LEDTime();
			lednMatchNumber = new LEDNumber();
			lblMatchNumber = new Label();
			lednLeftPlayerScore = new LEDNumber();
			lednWeight = new LEDNumber();
			lblWeight = new Label();
			lblPeriod = new Label();
			lednRightPlayerScore = new LEDNumber();
			lblCreatedBy = new Label();
			lednPeriod = new LEDNumber();
			shpMainClockBorder = new RectangleShape();
			ShapeContainer1 = new ShapeContainer();
			((ISupportInitialize)picScoreboardLogo).BeginInit();
			pnlRightIndicators.SuspendLayout();
			pnlLeftIndicators.SuspendLayout();
			tlpTop.SuspendLayout();
			((ISupportInitialize)picPictureTopRightPicture).BeginInit();
			((ISupportInitialize)picPictureTopLeftPicture).BeginInit();
			SuspendLayout();
			//
			//picScoreboardLogo
			//
			picScoreboardLogo.Location = new Point(362, 446);
			picScoreboardLogo.Name = "picScoreboardLogo";
			picScoreboardLogo.Size = new Size(236, 89);
			picScoreboardLogo.SizeMode = PictureBoxSizeMode.Zoom;
			picScoreboardLogo.TabIndex = 813;
			picScoreboardLogo.TabStop = false;
			//
			//ctlHighlight
			//
			ctlHighlight.BackColor = Color.FromArgb(255, 128, 0);
			ctlHighlight.HideHighlight = false;
			ctlHighlight.Location = new Point(643, 217);
			ctlHighlight.Name = "ctlHighlight";
			ctlHighlight.Size = new Size(30, 22);
			ctlHighlight.TabIndex = 802;
			ctlHighlight.TabStop = false;
			ctlHighlight.Thickness = 3L;
			ctlHighlight.ThicknessProportion = 1F;
			//
			//pnlRightIndicators
			//
			pnlRightIndicators.BackColor = Color.Black;
			pnlRightIndicators.Controls.Add(tsPossessionRight);
			pnlRightIndicators.Location = new Point(545, 524);
			pnlRightIndicators.Name = "pnlRightIndicators";
			pnlRightIndicators.Size = new Size(154, 52);
			pnlRightIndicators.TabIndex = 801;
			pnlRightIndicators.Visible = false;
			//
			//tsPossessionRight
			//
			tsPossessionRight.BackColor = Color.FromArgb(255, 128, 0);
			tsPossessionRight.BorderColor = Color.Black;
			tsPossessionRight.BorderWidth = 0;
			tsPossessionRight.Location = new Point(118, 13);
			tsPossessionRight.Name = "tsPossessionRight";
			tsPossessionRight.Size = new Size(27, 27);
			tsPossessionRight.TabIndex = 2;
			tsPossessionRight.TabStop = false;
			tsPossessionRight.TriangleDirection = TriangleShape.TriangleDirectionEnum.Right;
			//
			//pnlLeftIndicators
			//
			pnlLeftIndicators.BackColor = Color.Black;
			pnlLeftIndicators.Controls.Add(tsPossessionLeft);
			pnlLeftIndicators.Location = new Point(290, 524);
			pnlLeftIndicators.Name = "pnlLeftIndicators";
			pnlLeftIndicators.Size = new Size(154, 52);
			pnlLeftIndicators.TabIndex = 798;
			pnlLeftIndicators.Visible = false;
			//
			//tsPossessionLeft
			//
			tsPossessionLeft.BackColor = Color.FromArgb(255, 128, 0);
			tsPossessionLeft.BorderColor = Color.Black;
			tsPossessionLeft.BorderWidth = 0;
			tsPossessionLeft.Location = new Point(9, 13);
			tsPossessionLeft.Name = "tsPossessionLeft";
			tsPossessionLeft.Size = new Size(27, 27);
			tsPossessionLeft.TabIndex = 0;
			tsPossessionLeft.TabStop = false;
			tsPossessionLeft.TriangleDirection = TriangleShape.TriangleDirectionEnum.Left;
			//
			//lblRightPlayerScore
			//
			lblRightPlayerScore.BackColor = Color.Transparent;
			lblRightPlayerScore.Font = new Font("Arial", 36F, FontStyle.Bold | FontStyle.Underline);
			lblRightPlayerScore.ForeColor = Color.Black;
			lblRightPlayerScore.Location = new Point(643, 81);
			lblRightPlayerScore.Name = "lblRightPlayerScore";
			lblRightPlayerScore.Size = new Size(310, 73);
			lblRightPlayerScore.TabIndex = 803;
			lblRightPlayerScore.Text = "TEAM 2 PLY";
			lblRightPlayerScore.TextAlign = ContentAlignment.MiddleCenter;
			lblRightPlayerScore.UseMnemonic = false;
			//
			//lblLeftPlayerScore
			//
			lblLeftPlayerScore.BackColor = Color.Transparent;
			lblLeftPlayerScore.Font = new Font("Arial", 36F, FontStyle.Bold | FontStyle.Underline);
			lblLeftPlayerScore.ForeColor = Color.Black;
			lblLeftPlayerScore.Location = new Point(7, 81);
			lblLeftPlayerScore.Name = "lblLeftPlayerScore";
			lblLeftPlayerScore.Size = new Size(310, 73);
			lblLeftPlayerScore.TabIndex = 796;
			lblLeftPlayerScore.Text = "TEAM 1 PLY";
			lblLeftPlayerScore.TextAlign = ContentAlignment.MiddleCenter;
			lblLeftPlayerScore.UseMnemonic = false;
			//
			//tlpTop
			//
			tlpTop.ColumnCount = 3;
			tlpTop.ColumnStyles.Add(new ColumnStyle());
			tlpTop.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
			tlpTop.ColumnStyles.Add(new ColumnStyle());
			tlpTop.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 20F));
			tlpTop.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 20F));
			tlpTop.Controls.Add(cdTopDisplayContent, 1, 0);
			tlpTop.Controls.Add(picPictureTopRightPicture, 2, 0);
			tlpTop.Controls.Add(picPictureTopLeftPicture, 0, 0);
			tlpTop.Location = new Point(7, 7);
			tlpTop.Name = "tlpTop";
			tlpTop.RowCount = 1;
			tlpTop.RowStyles.Add(new RowStyle(SizeType.Percent, 100F));
			tlpTop.Size = new Size(946, 68);
			tlpTop.TabIndex = 793;
			//
			//cdTopDisplayContent
			//
			cdTopDisplayContent.AllowMessageWordWrap = false;
			cdTopDisplayContent.BackColor = Color.Transparent;
			cdTopDisplayContent.Dock = DockStyle.Fill;
			cdTopDisplayContent.Location = new Point(156, 0);
			cdTopDisplayContent.Margin = new Padding(0);
			cdTopDisplayContent.MessageFont = new Font("Microsoft Sans Serif", 12F);
			cdTopDisplayContent.Name = "cdTopDisplayContent";
			cdTopDisplayContent.Options = null;
			cdTopDisplayContent.Size = new Size(634, 68);
			cdTopDisplayContent.TabIndex = 0;
			cdTopDisplayContent.TabStop = false;
			//
			//picPictureTopRightPicture
			//
			picPictureTopRightPicture.BackColor = Color.Transparent;
			picPictureTopRightPicture.Location = new Point(796, 0);
			picPictureTopRightPicture.Margin = new Padding(6, 0, 0, 0);
			picPictureTopRightPicture.Name = "picPictureTopRightPicture";
			picPictureTopRightPicture.Size = new Size(150, 68);
			picPictureTopRightPicture.SizeMode = PictureBoxSizeMode.Zoom;
			picPictureTopRightPicture.TabIndex = 760;
			picPictureTopRightPicture.TabStop = false;
			//
			//picPictureTopLeftPicture
			//
			picPictureTopLeftPicture.BackColor = Color.Transparent;
			picPictureTopLeftPicture.Location = new Point(0, 0);
			picPictureTopLeftPicture.Margin = new Padding(0, 0, 6, 0);
			picPictureTopLeftPicture.Name = "picPictureTopLeftPicture";
			picPictureTopLeftPicture.Size = new Size(150, 68);
			picPictureTopLeftPicture.SizeMode = PictureBoxSizeMode.Zoom;
			picPictureTopLeftPicture.TabIndex = 759;
			picPictureTopLeftPicture.TabStop = false;
			//
			//ledtMainClock
			//
			ledtMainClock.BackColor = Color.Black;
			ledtMainClock.DigitType = LEDTypeEnum.Segments;
			ledtMainClock.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			ledtMainClock.FontSize = 90;
			ledtMainClock.ForeColor = Color.Red;
			ledtMainClock.Location = new Point(338, 91);
			ledtMainClock.Name = "ledtMainClock";
			ledtMainClock.PaddingHoriz = 9;
			ledtMainClock.PaddingSeparator = 13;
			ledtMainClock.PaddingVertical = 6;
			ledtMainClock.Parts = new long[] { 99L, 99L };
			ledtMainClock.SeparatorColor = Color.White;
			ledtMainClock.ShowSeparators = true;
			ledtMainClock.Size = new Size(284, 102);
			ledtMainClock.Spacing = 15;
			ledtMainClock.TabIndex = 1;
			ledtMainClock.Text = "23:45";
			ledtMainClock.TextMode = LEDTime.TextModeEnum.Interpreted;
			ledtMainClock.Leave += HighlightElement_Leave;
			ledtMainClock.Enter += HighlightElement_Enter;
			//
			//lednMatchNumber
			//
			lednMatchNumber.BackColor = Color.Black;
			lednMatchNumber.DigitType = LEDTypeEnum.Segments;
			lednMatchNumber.Font = new Font("Microsoft Sans Serif", 8.25F);
			lednMatchNumber.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			lednMatchNumber.FontSize = 115;
			lednMatchNumber.ForeColor = Color.FromArgb(0, 192, 0);
			lednMatchNumber.Location = new Point(4, 410);
			lednMatchNumber.MaxValue = 9999L;
			lednMatchNumber.Name = "lednMatchNumber";
			lednMatchNumber.PaddingHoriz = 6;
			lednMatchNumber.PaddingVertical = 5;
			lednMatchNumber.Size = new Size(316, 125);
			lednMatchNumber.Spacing = 16;
			lednMatchNumber.TabIndex = 3;
			lednMatchNumber.Text = "8888";
			lednMatchNumber.Leave += HighlightElement_Leave;
			lednMatchNumber.Enter += HighlightElement_Enter;
			//
			//lblMatchNumber
			//
			lblMatchNumber.Font = new Font("Arial", 34F, FontStyle.Bold | FontStyle.Underline);
			lblMatchNumber.ForeColor = Color.Black;
			lblMatchNumber.Location = new Point(7, 335);
			lblMatchNumber.Name = "lblMatchNumber";
			lblMatchNumber.Size = new Size(310, 71);
			lblMatchNumber.TabIndex = 805;
			lblMatchNumber.Text = "MATCH";
			lblMatchNumber.TextAlign = ContentAlignment.MiddleCenter;
			lblMatchNumber.UseMnemonic = false;
			//
			//lednLeftPlayerScore
			//
			lednLeftPlayerScore.BackColor = Color.Black;
			lednLeftPlayerScore.DigitType = LEDTypeEnum.Segments;
			lednLeftPlayerScore.Font = new Font("Microsoft Sans Serif", 8.25F);
			lednLeftPlayerScore.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			lednLeftPlayerScore.FontSize = 120;
			lednLeftPlayerScore.ForeColor = Color.FromArgb(0, 192, 0);
			lednLeftPlayerScore.Location = new Point(78, 158);
			lednLeftPlayerScore.MaxValue = 99L;
			lednLeftPlayerScore.Name = "lednLeftPlayerScore";
			lednLeftPlayerScore.PaddingHoriz = 7;
			lednLeftPlayerScore.PaddingVertical = 6;
			lednLeftPlayerScore.Size = new Size(169, 132);
			lednLeftPlayerScore.Spacing = 21;
			lednLeftPlayerScore.TabIndex = 0;
			lednLeftPlayerScore.Text = "88";
			lednLeftPlayerScore.Leave += HighlightElement_Leave;
			lednLeftPlayerScore.Enter += HighlightElement_Enter;
			//
			//lednWeight
			//
			lednWeight.BackColor = Color.Black;
			lednWeight.DigitType = LEDTypeEnum.Segments;
			lednWeight.Font = new Font("Microsoft Sans Serif", 8.25F);
			lednWeight.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			lednWeight.FontSize = 115;
			lednWeight.ForeColor = Color.FromArgb(0, 192, 0);
			lednWeight.Location = new Point(680, 410);
			lednWeight.MaxValue = 999L;
			lednWeight.Name = "lednWeight";
			lednWeight.PaddingHoriz = 6;
			lednWeight.PaddingVertical = 5;
			lednWeight.Size = new Size(236, 125);
			lednWeight.Spacing = 16;
			lednWeight.TabIndex = 5;
			lednWeight.Text = "888";
			lednWeight.Leave += HighlightElement_Leave;
			lednWeight.Enter += HighlightElement_Enter;
			//
			//lblWeight
			//
			lblWeight.Font = new Font("Arial", 34F, FontStyle.Bold | FontStyle.Underline);
			lblWeight.ForeColor = Color.Black;
			lblWeight.Location = new Point(643, 335);
			lblWeight.Name = "lblWeight";
			lblWeight.Size = new Size(310, 71);
			lblWeight.TabIndex = 811;
			lblWeight.Text = "WEIGHT";
			lblWeight.TextAlign = ContentAlignment.MiddleCenter;
			lblWeight.UseMnemonic = false;
			//
			//lblPeriod
			//
			lblPeriod.Font = new Font("Arial", 34F, FontStyle.Bold | FontStyle.Underline);
			lblPeriod.ForeColor = Color.Black;
			lblPeriod.Location = new Point(330, 236);
			lblPeriod.Name = "lblPeriod";
			lblPeriod.Size = new Size(300, 71);
			lblPeriod.TabIndex = 799;
			lblPeriod.Text = "PERIOD";
			lblPeriod.TextAlign = ContentAlignment.MiddleCenter;
			lblPeriod.UseMnemonic = false;
			//
			//lednRightPlayerScore
			//
			lednRightPlayerScore.BackColor = Color.Black;
			lednRightPlayerScore.DigitType = LEDTypeEnum.Segments;
			lednRightPlayerScore.Font = new Font("Microsoft Sans Serif", 8.25F);
			lednRightPlayerScore.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			lednRightPlayerScore.FontSize = 120;
			lednRightPlayerScore.ForeColor = Color.Red;
			lednRightPlayerScore.Location = new Point(714, 158);
			lednRightPlayerScore.MaxValue = 99L;
			lednRightPlayerScore.Name = "lednRightPlayerScore";
			lednRightPlayerScore.PaddingHoriz = 7;
			lednRightPlayerScore.PaddingVertical = 6;
			lednRightPlayerScore.Size = new Size(169, 132);
			lednRightPlayerScore.Spacing = 21;
			lednRightPlayerScore.TabIndex = 2;
			lednRightPlayerScore.Text = "88";
			lednRightPlayerScore.Leave += HighlightElement_Leave;
			lednRightPlayerScore.Enter += HighlightElement_Enter;
			//
			//lblCreatedBy
			//
			lblCreatedBy.Font = new Font("Arial", 10F, FontStyle.Bold);
			lblCreatedBy.ForeColor = Color.Black;
			lblCreatedBy.Location = new Point(330, 210);
			lblCreatedBy.Name = "lblCreatedBy";
			lblCreatedBy.Size = new Size(300, 20);
			lblCreatedBy.TabIndex = 795;
			lblCreatedBy.Text = "www.vendor-site.example";
			lblCreatedBy.TextAlign = ContentAlignment.MiddleCenter;
			lblCreatedBy.UseMnemonic = false;
			//
			//lednPeriod
			//
			lednPeriod.BackColor = Color.Black;
			lednPeriod.DigitType = LEDTypeEnum.Segments;
			lednPeriod.Font = new Font("Microsoft Sans Serif", 8.25F);
			lednPeriod.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			lednPeriod.FontSize = 115;
			lednPeriod.ForeColor = Color.FromArgb(0, 192, 0);
			lednPeriod.Location = new Point(444, 311);
			lednPeriod.MaxValue = 9L;
			lednPeriod.Name = "lednPeriod";
			lednPeriod.PaddingHoriz = 6;
			lednPeriod.PaddingVertical = 5;
			lednPeriod.Size = new Size(76, 125);
			lednPeriod.Spacing = 5;
			lednPeriod.TabIndex = 4;
			lednPeriod.Text = "9";
			lednPeriod.Leave += HighlightElement_Leave;
			lednPeriod.Enter += HighlightElement_Enter;
			//
			//shpMainClockBorder
			//
			shpMainClockBorder.BorderColor = Color.Black;
			shpMainClockBorder.BorderWidth = 6;
			shpMainClockBorder.FillColor = Color.Transparent;
			shpMainClockBorder.Location = new Point(330, 83);
			shpMainClockBorder.Name = "shpMainClockBorder";
			shpMainClockBorder.SelectionColor = Color.Transparent;
			shpMainClockBorder.Size = new Size(300, 118);
			//
			//ShapeContainer1
			//
			ShapeContainer1.Location = new Point(0, 0);
			ShapeContainer1.Margin = new Padding(0);
			ShapeContainer1.Name = "ShapeContainer1";
			ShapeContainer1.Shapes.AddRange(new Shape[] { shpMainClockBorder });
			ShapeContainer1.Size = new Size(960, 540);
			ShapeContainer1.TabIndex = 816;
			ShapeContainer1.TabStop = false;
			//
			//DisplayScreenLandscapeWithoutTeamScores
			//
			AutoScaleDimensions = new SizeF(6F, 13F);
			AutoScaleMode = AutoScaleMode.Font;
			BackColor = Color.Transparent;
			Controls.Add(picScoreboardLogo);
			Controls.Add(ctlHighlight);
			Controls.Add(pnlRightIndicators);
			Controls.Add(pnlLeftIndicators);
			Controls.Add(lblRightPlayerScore);
			Controls.Add(lblLeftPlayerScore);
			Controls.Add(tlpTop);
			Controls.Add(ledtMainClock);
			Controls.Add(lednMatchNumber);
			Controls.Add(lblMatchNumber);
			Controls.Add(lednLeftPlayerScore);
			Controls.Add(lednWeight);
			Controls.Add(lblWeight);
			Controls.Add(lblPeriod);
			Controls.Add(lednRightPlayerScore);
			Controls.Add(lblCreatedBy);
			Controls.Add(lednPeriod);
			Controls.Add(ShapeContainer1);
			DoubleBuffered = true;
			Name = "DisplayScreenLandscapeWithoutTeamScores";
			Size = new Size(960, 540);
			((ISupportInitialize)picScoreboardLogo).EndInit();
			pnlRightIndicators.ResumeLayout(false);
			pnlLeftIndicators.ResumeLayout(false);
			tlpTop.ResumeLayout(false);
			((ISupportInitialize)picPictureTopRightPicture).EndInit();
			((ISupportInitialize)picPictureTopLeftPicture).EndInit();
			ResumeLayout(false);
		}

		/// <summary>
		/// Designer-created controls; the constructor, ApplyOptions and StretchContents reach them
		/// by name.
		/// </summary>
		internal PictureBox picScoreboardLogo;
		internal GALRARIX.Common.Highlight ctlHighlight;
		internal Panel pnlRightIndicators;
		internal TriangleShape tsPossessionRight;
		internal Panel pnlLeftIndicators;
		internal TriangleShape tsPossessionLeft;
		internal Label lblRightPlayerScore;
		internal Label lblLeftPlayerScore;
		internal TableLayoutPanel tlpTop;
		internal GALRARIX.Common.ContentDisplay cdTopDisplayContent;
		internal PictureBox picPictureTopRightPicture;
		internal PictureBox picPictureTopLeftPicture;
		internal LEDTime ledtMainClock;
		internal LEDNumber lednMatchNumber;
		internal Label lblMatchNumber;
		internal LEDNumber lednLeftPlayerScore;
		internal LEDNumber lednWeight;
		internal Label lblWeight;
		internal Label lblPeriod;
		internal LEDNumber lednRightPlayerScore;
		internal Label lblCreatedBy;
		internal LEDNumber lednPeriod;
		internal RectangleShape shpMainClockBorder;
		internal ShapeContainer ShapeContainer1;

		/// <summary>
		/// Data source for every binding; set to null on dispose.
		/// </summary>
		private WrestlingScoreboardStandard m_oScoreboard;
		/// <summary>
		/// Holds the proportions recorded at construction; StretchContents does nothing while it is
		/// null.
		/// </summary>
		private GALRARIX.Stretch.Stretch m_oStretch;
		private RedrawCover m_oCover;
		/// <summary>
		/// Maps each main clock source value to its option and calls the select callback to rebind
		/// the clock handler.
		/// </summary>
		private SourceSelector<WrestlingScoreboardStandard.MainClockSourceEnum, MainClockSourceOption> m_oMainClockSourceSelector;
		private TimeHandler m_oMainClockHandler;
		private NumberHandler m_oLeftPlayerScoreHandler;
		private NumberHandler m_oMatchNumberHandler;
		private NumberHandler m_oRightPlayerScoreHandler;
		private NumberHandler m_oWeightHandler;
		private NumberHandler m_oPeriodHandler;
		private PeriodControllerFrontend m_oPeriodController;
		private SourceGenericWatcher<string> m_oCreatedByWatcher;
		private GALRARIX.Common.VideoPlayer.ExternalController m_oVideoPlayerController;
		/// <summary>
		/// Owned by this control and disposed in the Disposed handler.
		/// </summary>
		private GALRARIX.OptionsModularUI.FileOptionApplierList m_oFileOptionAppliers;
		private TextAutoSize m_oAutoSizePlayerScore;
		private TextAutoSize m_oAutoSizePeriod;
		private TextAutoSize m_oAutoSizeMatchNumberWeight;
		/// <summary>
		/// Client size captured when a code resize begins; it is compared again when the resize
		/// ends.
		/// </summary>
		private Size m_CodeResizingSize;
	}
}
