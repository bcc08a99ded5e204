/*
 * Wires the portrait scoreboard screen without team scores to its scoreboard. The constructor
 * builds handlers and binds each LED display to a formatted source and controller from the
 * scoreboard. It then registers picture file options and text auto sizes, and calls ApplyOptions.
 * ApplyOptions pushes option texts, colors, fonts, digit type, clear keys and highlight settings
 * onto the controls between Cover and Uncover calls. Resizes go through StretchContents, which is
 * held back while CodeResizing is true and runs once afterwards only if the client size changed.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Common;
using Microsoft.VisualBasic;
using System.Runtime.CompilerServices;
using System.Linq;

namespace Wrestling_Scoreboard_Standard
{
	partial class DisplayScreenPortraitWithoutTeamScores : ScoreboardScreenControlBase
	{
		
		private WrestlingScoreboardStandard m_oScoreboard;
		/// <summary>
		/// Created after InitializeComponent, so RecordProps captures the layout the designer
		/// produced, and StretchContents later works from that recording.
		/// </summary>
		private GALRARIX.Stretch.Stretch m_oStretch;
		private RedrawCover m_oCover;
		private GALRARIX.ScoreboardComponentsGeneric.SourceSelector<WrestlingScoreboardStandard.MainClockSourceEnum, MainClockSourceOption> m_oMainClockSourceSelector;
		private GALRARIX.TimeComponents.TimeHandler _m_oMainClockHandler;
		
		/// <summary>
		/// The setter is marked Synchronized, so assignments lock on this instance; the same
		/// pattern repeats for the other handler properties below.
		/// </summary>
		private GALRARIX.TimeComponents.TimeHandler m_oMainClockHandler
		{
			get
			{
				return _m_oMainClockHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oMainClockHandler = value;
			}
		}
		private GALRARIX.NumberComponents.NumberHandler _m_oLeftPlayerScoreHandler;
		
		private GALRARIX.NumberComponents.NumberHandler m_oLeftPlayerScoreHandler
		{
			get
			{
				return _m_oLeftPlayerScoreHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oLeftPlayerScoreHandler = value;
			}
		}
		private GALRARIX.NumberComponents.NumberHandler _m_oMatchNumberHandler;
		
		private GALRARIX.NumberComponents.NumberHandler m_oMatchNumberHandler
		{
			get
			{
				return _m_oMatchNumberHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oMatchNumberHandler = value;
			}
		}
		private GALRARIX.NumberComponents.NumberHandler _m_oRightPlayerScoreHandler;
		
		private GALRARIX.NumberComponents.NumberHandler m_oRightPlayerScoreHandler
		{
			get
			{
				return _m_oRightPlayerScoreHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oRightPlayerScoreHandler = value;
			}
		}
		private GALRARIX.NumberComponents.NumberHandler _m_oWeightHandler;
		
		private GALRARIX.NumberComponents.NumberHandler m_oWeightHandler
		{
			get
			{
				return _m_oWeightHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oWeightHandler = value;
			}
		}
		private GALRARIX.NumberComponents.NumberHandler _m_oPeriodHandler;
		
		private GALRARIX.NumberComponents.NumberHandler m_oPeriodHandler
		{
			get
			{
				return _m_oPeriodHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oPeriodHandler = value;
			}
		}
		/// <summary>
		/// Given the scoreboard in the constructor and used as the period handler's controller,
		/// unlike the other number handlers, which take their controller straight from the
		/// scoreboard.
		/// </summary>
		private PeriodControllerFrontend m_oPeriodController;
		
		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<string> _m_oCreatedByWatcher;
		
		/// <summary>
		/// The setter unhooks DataChanged from the old watcher before hooking the new one, so
		/// replacing or re-assigning the watcher never leaves a duplicate subscription.
		/// </summary>
		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<string> m_oCreatedByWatcher
		{
			get
			{
				return _m_oCreatedByWatcher;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oCreatedByWatcher != null)
				{
					_m_oCreatedByWatcher.DataChanged -= m_oCreatedByWatcher_DataChanged;
				}
				_m_oCreatedByWatcher = value;
				if (_m_oCreatedByWatcher != null)
				{
					_m_oCreatedByWatcher.DataChanged += m_oCreatedByWatcher_DataChanged;
				}
			}
		}
		private GALRARIX.Common.VideoPlayer.ExternalController _m_oVideoPlayerController;
		
		private GALRARIX.Common.VideoPlayer.ExternalController m_oVideoPlayerController
		{
			get
			{
				return _m_oVideoPlayerController;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oVideoPlayerController = value;
			}
		}
		/// <summary>
		/// Holds the logo and the two top-picture appliers registered in the constructor; it is
		/// disposed with the other components on Disposed.
		/// </summary>
		private GALRARIX.OptionsModularUI.FileOptionApplierList m_oFileOptionAppliers;
		
		// ' Use independent text auto sizes because they just behave differently enough
		private TextAutoSize m_oAutoSizePlayerScore;
		
		private TextAutoSize m_oAutoSizePeriod;
		
		private TextAutoSize m_oAutoSizeMatchNumberWeight;
		
		/// <summary>
		/// Client size captured when code resizing starts, compared when it ends to decide whether
		/// a stretch is needed.
		/// </summary>
		private System.Drawing.Size m_CodeResizingSize;
		public DisplayScreenPortraitWithoutTeamScores(WrestlingScoreboardStandard TheScoreboard) : base(TheScoreboard)
		{
			// Events are hooked before InitializeComponent, so the SizeChanged raised by the
			// designer's Size assignment already reaches the handler; the null check on m_oStretch
			// in StretchContents covers that early call.
			CodeResizingChanged += DisplayScreenPortraitWithoutTeamScores_CodeResizingChanged;
			IsFormActiveChanged += DisplayScreenPortraitWithoutTeamScores_IsFormActiveChanged;
			base.Disposed += DisplayScreenPortraitWithoutTeamScores_Disposed;
			SizeChanged += DisplayScreenPortraitWithoutTeamScores_SizeChanged;
			
			// The selector gets _SetMainClockSourceOption as its callback, so choosing a source
			// repoints the main clock handler's Source and Controller.
			m_oMainClockSourceSelector = new GALRARIX.ScoreboardComponentsGeneric.SourceSelector<WrestlingScoreboardStandard.MainClockSourceEnum, MainClockSourceOption>(_SetMainClockSourceOption);
			m_oMainClockHandler = new GALRARIX.TimeComponents.TimeHandler(GALRARIX.TimeComponents.TimeHandler.TimeModeEnum.MinutesSeconds, GALRARIX.TimeComponents.TimeHandler.TimeChangeUnitEnum.Minutes, GALRARIX.TimeComponents.TimeHandler.TimeChangeEntryModeEnum.MultiDigit);
			m_oLeftPlayerScoreHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
			m_oMatchNumberHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
			m_oRightPlayerScoreHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
			m_oWeightHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
			m_oPeriodHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
			m_oPeriodController = new PeriodControllerFrontend();
			m_oCreatedByWatcher = new GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<string>();
			m_oFileOptionAppliers = new GALRARIX.OptionsModularUI.FileOptionApplierList();
			InitializeComponent();
			
			m_oScoreboard = TheScoreboard;
			m_oScoreboard.RegisterWeakReference(this);
			System.Windows.Forms.Control oThisControl = this;
			Collection oNoQuickColorables = null;
			// Stretch and RedrawCover take the control by ref, so a local holds this and is reset
			// to this before the second call in case the first rewrote it.
			m_oStretch = new GALRARIX.Stretch.Stretch(ref oThisControl, ref oNoQuickColorables);
			m_oStretch.RecordProps();
			oThisControl = this;
			m_oCover = new RedrawCover(ref oThisControl);
			
			// Three clock sources are registered, and only PeriodTime carries a controller. With
			// Timeout or Time of Day selected, the clock handler's Controller becomes null. The
			// initial choice comes from the scoreboard's MainClockSource.
			m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.PeriodTime, new MainClockSourceOption(m_oScoreboard.PeriodTimeFormatted, m_oScoreboard.PeriodTimeController, "Game Clock", m_oScoreboard.PeriodTime, MainClockSourceOption.ConstantRunningStateEnum.None));
			m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.Timeout, new MainClockSourceOption(m_oScoreboard.TimeoutTimeFormatted, null, "Timeout", m_oScoreboard.TimeoutTime, MainClockSourceOption.ConstantRunningStateEnum.None));
			m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.TimeOfDay, new MainClockSourceOption(m_oScoreboard.TimeOfDay, null, "Time of Day", null, MainClockSourceOption.ConstantRunningStateEnum.None));
			m_oMainClockSourceSelector.CurrentSourceSource = m_oScoreboard.MainClockSource;
			// AddLEDTime and AddLEDNumber take the control by ref, and the result is written back
			// through the property. That setter unhooks Enter and Leave from the old value before
			// hooking the new one, so the same control ends with one subscription of each.
			GALRARIX.LED.LEDTime oLEDTime = ledtMainClock;
			m_oMainClockHandler.AddLEDTime(ref oLEDTime);
			ledtMainClock = oLEDTime;
			m_oLeftPlayerScoreHandler.Source = m_oScoreboard.Team1PlayerScoreFormatted;
			m_oLeftPlayerScoreHandler.Controller = m_oScoreboard.Team1PlayerScoreController;
			GALRARIX.LED.LEDNumber oLEDNumber = lednLeftPlayerScore;
			m_oLeftPlayerScoreHandler.AddLEDNumber(ref oLEDNumber);
			lednLeftPlayerScore = oLEDNumber;
			m_oMatchNumberHandler.Source = m_oScoreboard.MatchNumberFormatted;
			m_oMatchNumberHandler.Controller = m_oScoreboard.MatchNumberController;
			oLEDNumber = lednMatchNumber;
			m_oMatchNumberHandler.AddLEDNumber(ref oLEDNumber);
			lednMatchNumber = oLEDNumber;
			m_oRightPlayerScoreHandler.Source = m_oScoreboard.Team2PlayerScoreFormatted;
			m_oRightPlayerScoreHandler.Controller = m_oScoreboard.Team2PlayerScoreController;
			oLEDNumber = lednRightPlayerScore;
			m_oRightPlayerScoreHandler.AddLEDNumber(ref oLEDNumber);
			lednRightPlayerScore = oLEDNumber;
			m_oWeightHandler.Source = m_oScoreboard.WeightFormatted;
			m_oWeightHandler.Controller = m_oScoreboard.WeightController;
			oLEDNumber = lednWeight;
			m_oWeightHandler.AddLEDNumber(ref oLEDNumber);
			lednWeight = oLEDNumber;
			m_oPeriodController.Scoreboard = m_oScoreboard;
			m_oPeriodHandler.Source = m_oScoreboard.PeriodFormatted;
			m_oPeriodHandler.Controller = m_oPeriodController;
			oLEDNumber = lednPeriod;
			m_oPeriodHandler.AddLEDNumber(ref oLEDNumber);
			lednPeriod = oLEDNumber;
			m_oCreatedByWatcher.Source = m_oScoreboard.CreatedBy;
			m_oVideoPlayerController = m_oScoreboard.VideoPlayerController;
			
			// ' Registor file options
			m_oFileOptionAppliers.Add(new GALRARIX.OptionsModularUI.FileOptionApplier(m_oScoreboard.Options.PictureScoreboardLogo, picScoreboardLogo, GALRARIX.OptionsModularUI.FileOptionApplier.PictureBoxPropertyEnum.ImageLocation));
			// The top pictures use a wrapped callback so their visibility is recomputed whenever
			// either file option applies; the logo uses the plain ImageLocation applier.
			m_oFileOptionAppliers.Add(new GALRARIX.OptionsModularUI.FileOptionApplier(m_oScoreboard.Options.PictureTopLeftPicture, CreateTopPictureFileApplierCallback(picPictureTopLeftPicture)));
			m_oFileOptionAppliers.Add(new GALRARIX.OptionsModularUI.FileOptionApplier(m_oScoreboard.Options.PictureTopRightPicture, CreateTopPictureFileApplierCallback(picPictureTopRightPicture)));
			
			// ' Setup auto text sizes
			m_oAutoSizePlayerScore = new TextAutoSize(false, lblLeftPlayerScore, lblRightPlayerScore);
			m_oAutoSizeMatchNumberWeight = new TextAutoSize(false, lblMatchNumber, lblWeight);
			m_oAutoSizePeriod = new TextAutoSize(false, lblPeriod);
			
			// Runs only after all handlers and auto sizes exist, because ApplyOptions sets
			// ClearKey on the handlers and refreshes the auto sizes.
			ApplyOptions();
			
			// ' One-time work to adjust that I have not integrated into the designer yet:
			UpdateMainClockBorder();
			
			PreviewKeyDownEventHandler pkdHandler = UIHelper.ArrowKeys_PreviewKeyDown;
			// Runs last so the children created and rebound above all receive the arrow-key
			// PreviewKeyDown handler.
			CommonFunctions.AddPreviewKeyDownHandlerToContainerAndChildren(pkdHandler, this, new System.Type[] { typeof(System.Windows.Forms.Form), typeof(Microsoft.VisualBasic.PowerPacks.Shape), typeof(TriangleShape) }, null);
		}
		
		private GALRARIX.OptionsModularUI.FileOptionApplier.ApplyDelegate CreateTopPictureFileApplierCallback(PictureBox ThePictureBox)
		{
			// The base callback sets ImageLocation first; UpdateTopContentVisible then reads the
			// new values, so swapping the two calls would check stale locations.
			GALRARIX.OptionsModularUI.FileOptionApplier.ApplyDelegate oBaseCallback = GALRARIX.OptionsModularUI.FileOptionApplier.CreateApplyCallbackForPictureBox(ThePictureBox, GALRARIX.OptionsModularUI.FileOptionApplier.PictureBoxPropertyEnum.ImageLocation);
			return delegate (GALRARIX.OptionsModularUI.FileOptionApplier sender, string TheUseFilePath)
			{
				oBaseCallback(sender, TheUseFilePath);
				UpdateTopContentVisible();
			};
		}
		
		private void UpdateTopContentVisible()
		{
			// Both side pictures share one visibility. Left set and right empty makes both
			// visible; both empty hides both, leaving the auto-sized columns 0 and 2 of tlpTop
			// with no visible control.
			bool IsVisible = !string.IsNullOrEmpty(picPictureTopLeftPicture.ImageLocation) || !string.IsNullOrEmpty(picPictureTopRightPicture.ImageLocation);
			picPictureTopLeftPicture.Visible = IsVisible;
			picPictureTopRightPicture.Visible = IsVisible;
		}
		
		protected override void ApplyOptions()
		{
			Collection quickColorables = new Collection();
			
			// Cover and Uncover bracket every change below; the matching Uncover is the last
			// statement.
			m_oCover.Cover();
			
			ScoreboardOptions oOptions = m_oScoreboard.Options;
			
			// ' Set texts
			lblLeftPlayerScore.Text = oOptions.TextTeam1Player.Value;
			lblRightPlayerScore.Text = oOptions.TextTeam2Player.Value;
			lblPeriod.Text = oOptions.TextPeriod.Value;
			lblMatchNumber.Text = oOptions.TextMatchNumber.Value;
			lblWeight.Text = oOptions.TextWeight.Value;
			
			// ' Set colors on items colored individually
			System.Windows.Forms.Control oThisControl = this;
			System.Type oType = typeof(GALRARIX.LED.LEDNumber);
			string sPropertyName = "BackColor";
			object oValue = oOptions.ColorNumberBackground.Value;
			Collection oNoQuickColorables = null;
			// SetProperty receives the value by ref for the LEDNumber type, and whatever it leaves
			// in oValue is written back to the option. A null result becomes default(Color), which
			// is Color.Empty.
			CommonFunctions.SetProperty(ref oThisControl, ref oType, ref sPropertyName, ref oValue, ref oNoQuickColorables);
			oOptions.ColorNumberBackground.Value = oValue == null ? default(Color) : (Color)oValue;
			oThisControl = this;
			oType = typeof(GALRARIX.LED.LEDTime);
			sPropertyName = "BackColor";
			oValue = oOptions.ColorNumberBackground.Value;
			oNoQuickColorables = null;
			// Same pass for LEDTime, so the main clock shares the number background; the two
			// indicator panels then copy the possibly rewritten value.
			CommonFunctions.SetProperty(ref oThisControl, ref oType, ref sPropertyName, ref oValue, ref oNoQuickColorables);
			oOptions.ColorNumberBackground.Value = oValue == null ? default(Color) : (Color)oValue;
			pnlLeftIndicators.BackColor = oOptions.ColorNumberBackground.Value;
			pnlRightIndicators.BackColor = oOptions.ColorNumberBackground.Value;
			lblLeftPlayerScore.ForeColor = oOptions.ColorTeam1PlayerName.Value;
			lblRightPlayerScore.ForeColor = oOptions.ColorTeam2PlayerName.Value;
			
			// ' Set colors through QuickColorables
			quickColorables.Clear();
			// The list names the top content and both player labels; their ForeColor was set just
			// above from the player-name options, before this Label-wide ForeColor pass runs.
			quickColorables.Add(cdTopDisplayContent);
			quickColorables.Add(lblLeftPlayerScore);
			quickColorables.Add(lblRightPlayerScore);
			oThisControl = this;
			oType = typeof(Label);
			sPropertyName = "ForeColor";
			oValue = oOptions.ColorTextAndBorders.Value;
			CommonFunctions.SetProperty(ref oThisControl, ref oType, ref sPropertyName, ref oValue, ref quickColorables);
			oOptions.ColorTextAndBorders.Value = oValue == null ? default(Color) : (Color)oValue;
			cdTopDisplayContent.ForeColor = oOptions.ColorTextAndBorders.Value;
			// The clock border and top content follow the text color after any rewrite of it by
			// SetProperty.
			shpMainClockBorder.BorderColor = oOptions.ColorTextAndBorders.Value;
			ledtMainClock.ForeColor = oOptions.ColorPeriodClock.Value;
			ledtMainClock.SeparatorColor = oOptions.ColorPeriodClock.Value;
			lednLeftPlayerScore.ForeColor = oOptions.ColorTeam1Score.Value;
			lednRightPlayerScore.ForeColor = oOptions.ColorTeam2Score.Value;
			lednPeriod.ForeColor = oOptions.ColorPeriod.Value;
			lednMatchNumber.ForeColor = oOptions.ColorMatchNumber.Value;
			lednWeight.ForeColor = oOptions.ColorWeight.Value;
			
			// ' Set fonts
			Font TheFont;
			// AdjustFont takes the current font by ref and the result is assigned back; the
			// PERIOD, MATCH and WEIGHT headers all take FontOtherFieldHeaders.
			TheFont = lblLeftPlayerScore.Font;
			UIHelper.AdjustFont(ref TheFont, oOptions.FontTeam1PlayerName.Value);
			lblLeftPlayerScore.Font = TheFont;
			TheFont = lblRightPlayerScore.Font;
			UIHelper.AdjustFont(ref TheFont, oOptions.FontTeam2PlayerName.Value);
			lblRightPlayerScore.Font = TheFont;
			TheFont = cdTopDisplayContent.MessageFont;
			UIHelper.AdjustFont(ref TheFont, oOptions.FontScoreboardTitle.Value);
			cdTopDisplayContent.MessageFont = TheFont;
			TheFont = lblPeriod.Font;
			UIHelper.AdjustFont(ref TheFont, oOptions.FontOtherFieldHeaders.Value);
			lblPeriod.Font = TheFont;
			TheFont = lblMatchNumber.Font;
			UIHelper.AdjustFont(ref TheFont, oOptions.FontOtherFieldHeaders.Value);
			lblMatchNumber.Font = TheFont;
			TheFont = lblWeight.Font;
			UIHelper.AdjustFont(ref TheFont, oOptions.FontOtherFieldHeaders.Value);
			lblWeight.Font = TheFont;
			
			// ' Resize text components
			RefreshTextAutoSizes();
			
			// ' Set top display content
			cdTopDisplayContent.Options = oOptions.TopDisplayContent;
			
			// ' Set LED display type
			oNoQuickColorables = null;
			CommonFunctions.SetDigitType(this, oOptions.DigitType.Value, ref oNoQuickColorables);
			
			// ' Apply clear key options
			m_oLeftPlayerScoreHandler.ClearKey = oOptions.KeyClearValue.Value;
			m_oMatchNumberHandler.ClearKey = oOptions.KeyClearValue.Value;
			m_oRightPlayerScoreHandler.ClearKey = oOptions.KeyClearValue.Value;
			m_oWeightHandler.ClearKey = oOptions.KeyClearValue.Value;
			m_oPeriodHandler.ClearKey = oOptions.KeyClearValue.Value;
			
			// ' Apply the Highlight options
			ctlHighlight.BackColor = oOptions.SelectedElementDisplayScreenColor.Value;
			ctlHighlight.Thickness = oOptions.SelectedElementDisplayScreenThickness.Value;
			// Visibility depends on this option and on IsFormActive, so it is recomputed here and
			// again whenever IsFormActiveChanged fires.
			UpdateHighlightVisible();
			
			oOptions = null;
			
			UpdateActiveControl();
			
			m_oCover.Uncover();
		}
		
		private void UpdateActiveControl()
		{
			// If the active control can no longer take focus, SelectNextControl moves forward
			// through tab stops, nested controls included, wrapping past the end.
			if (ActiveControl != null && !ActiveControl.CanFocus)
			{
				// ' This bit makes sure the active control is a focusable control
				SelectNextControl(ActiveControl, true, true, false, true);
			}
		}
		
		private void UpdateHighlightVisible()
		{
			// Hidden unless the option is enabled and the form is active; SelectedElement(null,
			// false) then clears the current target.
			ctlHighlight.HideHighlight = !(m_oScoreboard.Options.SelectedElementDisplayScreenEnabled.Value && IsFormActive);
			ctlHighlight.SelectedElement(null, false);
		}
		
		private void DisplayScreenPortraitWithoutTeamScores_Disposed(object sender, EventArgs e)
		{
			// Releases the selector, the handlers, the period controller, the watcher and the file
			// appliers. The video player controller is only dropped, since it was taken from the
			// scoreboard.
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
		
		private void DisplayScreenPortraitWithoutTeamScores_SizeChanged(object sender, EventArgs e)
		{
			// Skipped while CodeResizing is true; the CodeResizingChanged handler runs one stretch
			// after resizing ends.
			if (CodeResizing)
				return;
			StretchContents();
		}
		
		private void DisplayScreenPortraitWithoutTeamScores_CodeResizingChanged(ScoreboardScreenControlBase sender, bool IsCodeResizing)
		{
			// Code resizing that starts at 540x960 and ends at 1080x1920 stretches once. If it
			// ends back at 540x960, nothing is redone, however many SizeChanged events fired in
			// between.
			if (IsCodeResizing)
				m_CodeResizingSize = ClientSize;
			else if (m_CodeResizingSize != ClientSize)
				StretchContents();
		}
		
		private void StretchContents()
		{
			if (m_oStretch != null)
			{
				m_oCover.Cover();
				// The background is gray during the stretch and returns to transparent before the
				// cover is lifted.
				BackColor = Color.Gray;
				{
					Collection quickColorables = null;
					m_oStretch.StretchProps(ref quickColorables);
				}
				// After stretching, the border is recomputed from the clock's new bounds and the
				// auto sizes refresh for the new label sizes. The highlight is then reset so it is
				// not left on stale bounds.
				UpdateMainClockBorder();
				RefreshTextAutoSizes();
				ctlHighlight.SelectedElement(null, false);
				BackColor = Color.Transparent;
				m_oCover.Uncover();
			}
		}
		
		private void RefreshTextAutoSizes()
		{
			// The null checks let this run from StretchContents before the constructor has created
			// the auto sizes.
			if (m_oAutoSizePlayerScore != null)
				m_oAutoSizePlayerScore.RefreshFont();
			if (m_oAutoSizePeriod != null)
				m_oAutoSizePeriod.RefreshFont();
			if (m_oAutoSizeMatchNumberWeight != null)
				m_oAutoSizeMatchNumberWeight.RefreshFont();
		}
		
		private void HighlightElement_Enter(object sender, EventArgs e)
		{
			// Hooked only through the LED property setters, so only the clock and number displays
			// move the highlight.
			ctlHighlight.SelectedElement((Control)sender, false);
		}
		
		private void HighlightElement_Leave(object sender, EventArgs e)
		{
			ctlHighlight.ElementNotSelected((Control)sender);
		}
		
		private void DisplayScreenPortraitWithoutTeamScores_IsFormActiveChanged(ScoreboardScreenControlBase sender, bool IsFormActive)
		{
			UpdateHighlightVisible();
		}
		
		private void m_oCreatedByWatcher_DataChanged(GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<string> sender, string NewData)
		{
			// Copies the watcher's new string straight into lblCreatedBy.
			lblCreatedBy.Text = NewData;
		}
		
		private void UpdateMainClockBorder()
		{
			// The border keeps equal margins around the clock. With the designer values, the clock
			// at 128,91 sized 284x102 and the border at 120,83 give 284+2×8 = 300 by 102+2×8 =
			// 118.
			shpMainClockBorder.Size = new System.Drawing.Size(ledtMainClock.Width + 2 * (ledtMainClock.Left - shpMainClockBorder.Left), ledtMainClock.Height + 2 * (ledtMainClock.Top - shpMainClockBorder.Top));
		}
		
		protected override void ScaleControl(System.Drawing.SizeF factor, BoundsSpecified specified)
		{
			// Shapes in ShapeContainer1 are scaled by hand with BoundsSpecified.All, whatever
			// specified is, before the base scales the controls; the container goes back through
			// its property.
			if (ShapeContainer1 != null)
			{
				Microsoft.VisualBasic.PowerPacks.ShapeContainer oShapeContainer = ShapeContainer1;
				CommonFunctions.ScaleShapes(ref oShapeContainer, factor, BoundsSpecified.All);
				this.ShapeContainer1 = oShapeContainer;
			}
			base.ScaleControl(factor, specified);
		}
		
		private void _SetMainClockSourceOption(MainClockSourceOption SourceOption)
		{
			// Source and Controller are replaced together; for the Timeout and Time of Day sources
			// the controller is null.
			m_oMainClockHandler.Source = SourceOption.Source;
			m_oMainClockHandler.Controller = SourceOption.Controller;
		}
	}
}
