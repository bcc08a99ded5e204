/*
 * Runs the operator's control screen for a wrestling scoreboard by binding LED displays, labels
 * and buttons to the data sources and controllers of one WrestlingScoreboardStandard instance. The
 * constructor creates the watchers and the key debounce before InitializeComponent, so their
 * property setters can subscribe to events. The scoreboard must be assigned before Load, because
 * Load builds the number handlers, the main clock source selector, the logo appliers, the
 * auto-size and stretch helpers, and then runs ApplyOptions. After that, OptionsChanged re-runs
 * ApplyOptions, and watcher DataChanged events enable, recolour or relabel the buttons. Keys pass
 * through the debounce to UIHelper actions, and resizes are stretched under a RedrawCover.
 * Disposed releases everything Load created and clears the scoreboard reference.
 */
using GALRARIX.Common;
using GALRARIX.LED;
using GALRARIX.NumberComponents;
using GALRARIX.OptionsModularUI;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.Scoreboard;
using GALRARIX.Stretch;
using GALRARIX.TimeComponents;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using static Wrestling_Scoreboard_Standard.WrestlingScoreboardStandard;

namespace Wrestling_Scoreboard_Standard
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	internal partial class frmControlScreen : BaseScoreboardForm
	{
		/// <summary>
		/// Used as the designer's initial Text and again as the suffix of the title that Load sets.
		/// </summary>
		private const string SCREEN_NAME = "Control Screen";
		/// <summary>
		/// Subscribes the form's own events, then creates the watchers and the debounce before
		/// InitializeComponent; assigning each one through its property setter hooks its
		/// DataChanged or DebouncedKeyDown handler.
		/// </summary>
		public frmControlScreen()
		{
			Load += frmControlScreen_Load;
			Disposed += frmControlScreen_Disposed;
			FormClosing += frmControlScreen_FormClosing;
			FormClosed += frmControlScreen_FormClosed;
			Shown += frmControlScreen_Shown;
			Activated += frmControlScreen_Activated;
			Deactivate += frmControlScreen_Deactivate;
			KeyDown += frmControlScreen_KeyDown;
			KeyUp += frmControlScreen_KeyUp;
			SizeChanged += frmControlScreen_SizeChanged;
			CodeResizingChanged += frmControlScreen_CodeResizingChanged;
			// These watchers start with no Source; Load attaches each one to the matching
			// scoreboard item.
			m_oCanStartMainClockWatcher = new SourceGenericWatcher<bool>();
			m_oCanStopMainClockWatcher = new SourceGenericWatcher<bool>();
			m_oCanResetMainClockWatcher = new SourceGenericWatcher<bool>();
			m_oTimeoutTypeWatcher = new SourceGenericWatcher<TimeoutTypeEnum>();
			m_oCanToggleTimeOfDayWatcher = new SourceGenericWatcher<bool>();
			m_oCanShowScoreboardWatcher = new SourceGenericWatcher<bool>();
			m_oKeyDebounce = new KeyDebounce();
			//This call is required by the Windows Form Designer.
			m_Constructed = false;
			// m_Constructed is false only while InitializeComponent runs and is true from then on.
			InitializeComponent();
			m_Constructed = true;
		}

		/// <summary>
		/// The scoreboard is set before the form loads, since Load reads it.
		/// </summary>
		public frmControlScreen(WrestlingScoreboardStandard TheScoreboard) : this()
		{
			// Assigning through the property subscribes OptionsChanged; Load reads m_oScoreboard
			// throughout, so this must be set before the form loads.
			m_oScoreboard = TheScoreboard;
		}

		private WrestlingScoreboardStandard _m_oScoreboard;

		/// <summary>
		/// The setter moves the OptionsChanged subscription from the old scoreboard to the new one,
		/// so setting null, as Disposed does, detaches the form.
		/// </summary>
		protected virtual WrestlingScoreboardStandard m_oScoreboard
		{
			get
			{
				return _m_oScoreboard;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oScoreboard != null)
				{
					_m_oScoreboard.OptionsChanged -= m_oScoreboard_OptionsChanged;
				}
				_m_oScoreboard = value;
				if (_m_oScoreboard != null)
				{
					_m_oScoreboard.OptionsChanged += m_oScoreboard_OptionsChanged;
				}
			}
		}

		private bool m_Constructed;
		private GALRARIX.Stretch.Stretch m_oStretch;
		private RedrawCover m_oCover;
		/// <summary>
		/// Copied from the selected clock source option; Running or Paused fixes the state label,
		/// and any other value makes the label follow m_oMainClockRunningStateClock.
		/// </summary>
		private MainClockSourceOption.ConstantRunningStateEnum m_lMainClockConstantRunningState;
		private PeriodControllerFrontend m_oPeriodController;
		private FileOptionApplierList m_oFileOptionAppliers;

		/// <summary>
		/// Builds every binding in a fixed order: the clock handler and sources, the number
		/// handlers, the watchers, the cover and auto-size helpers, and the stretch. It then
		/// stretches once and applies options.
		/// </summary>
		private void frmControlScreen_Load(object sender, EventArgs e)
		{
			// CurrentChanged is subscribed before any source is created or chosen, so a change
			// raised later in this setup reaches MainClockSourceSelectorCurrentChanged.
			m_oMainClockSourceSelector = new SourceSelector<MainClockSourceEnum, MainClockSourceOption>();
			m_oMainClockSourceSelector.ControlFocusPosters.Add(lblMainClockSource);
			m_oMainClockSourceSelector.CurrentChanged += MainClockSourceSelectorCurrentChanged;
			// Up and Down keys change the clock by 1 second, except while it shows time of day.
			m_oMainClockHandler = new TimeHandler(ledtMainClock);
			m_oMainClockHandler.KeysChangesTimeWhenTimeOfDay = false;
			m_oMainClockHandler.UpKeyAction = TimeHandler.UpKeyActionEnum.Increment;
			m_oMainClockHandler.DownKeyAction = TimeHandler.DownKeyActionEnum.Decrement;
			m_oMainClockHandler.UpDownKeyScrollSeconds = 1;
			m_oMainClockHandler.UpDownKeyScrollPeriodSeconds = 1;
			// Registers the four clock buttons with the handler as its Enter key controllers.
			m_oMainClockHandler.AddEnterKeyController(btnMainClockStop);
			m_oMainClockHandler.AddEnterKeyController(btnMainClockReset);
			m_oMainClockHandler.AddEnterKeyController(btnMainClockStart);
			m_oMainClockHandler.AddEnterKeyController(btnMainClockToggleTimeOfDay);

			// A stopped placeholder clock; MainClockSourceSelectorCurrentChanged replaces it with
			// the selected option's Clock.
			m_oMainClockRunningStateClock = new ManualClockSource();
			m_oMainClockRunningStateClock.Running = false;
			// Only the period time source gets a controller; timeout and time of day pass null,
			// and time of day passes no clock argument.
			m_oMainClockSourceSelector.CreateSource(MainClockSourceEnum.PeriodTime, new MainClockSourceOption(m_oScoreboard.PeriodTimeFormatted, m_oScoreboard.PeriodTimeController, "Game Clock", m_oScoreboard.PeriodTime));
			m_oMainClockSourceSelector.CreateSource(MainClockSourceEnum.Timeout, new MainClockSourceOption(m_oScoreboard.TimeoutTimeFormatted, null, "Timeout", m_oScoreboard.TimeoutTime));
			m_oMainClockSourceSelector.CreateSource(MainClockSourceEnum.TimeOfDay, new MainClockSourceOption(m_oScoreboard.TimeOfDay, null, "Time of Day"));
			// Selects whichever source the scoreboard currently reports as its main clock source.
			m_oMainClockSourceSelector.CurrentSourceSource = m_oScoreboard.MainClockSource;

			// Each handler's range matches the MaxValue its LED was given in the designer: 0–99
			// for player scores, 0–9999 for the match number, 0–199 for team scores, 0–999 for
			// weight.
			m_oLeftPlayerScoreHandler = new NumberHandler(lednLeftPlayerScore);
			m_oLeftPlayerScoreHandler.MinValue = 0L;
			m_oLeftPlayerScoreHandler.MaxValue = 99L;
			m_oLeftPlayerScoreHandler.NegativeAllowed = false;

			m_oMatchNumberHandler = new NumberHandler(lednMatchNumber);
			m_oMatchNumberHandler.MinValue = 0L;
			m_oMatchNumberHandler.MaxValue = 9999L;
			m_oMatchNumberHandler.NegativeAllowed = false;

			m_oLeftTeamScoreHandler = new NumberHandler(lednLeftTeamScore);
			m_oLeftTeamScoreHandler.MinValue = 0L;
			m_oLeftTeamScoreHandler.MaxValue = 199L;
			m_oLeftTeamScoreHandler.NegativeAllowed = false;

			m_oRightPlayerScoreHandler = new NumberHandler(lednRightPlayerScore);
			m_oRightPlayerScoreHandler.MinValue = 0L;
			m_oRightPlayerScoreHandler.MaxValue = 99L;
			m_oRightPlayerScoreHandler.NegativeAllowed = false;

			m_oWeightHandler = new NumberHandler(lednWeight);
			m_oWeightHandler.MinValue = 0L;
			m_oWeightHandler.MaxValue = 999L;
			m_oWeightHandler.NegativeAllowed = false;

			m_oRightTeamScoreHandler = new NumberHandler(lednRightTeamScore);
			m_oRightTeamScoreHandler.MinValue = 0L;
			m_oRightTeamScoreHandler.MaxValue = 199L;
			m_oRightTeamScoreHandler.NegativeAllowed = false;

			// The period range starts at 1, not 0, so it runs 1–9.
			m_oPeriodHandler = new NumberHandler(lednPeriod);
			m_oPeriodHandler.MinValue = 1L;
			m_oPeriodHandler.MaxValue = 9L;
			m_oPeriodHandler.NegativeAllowed = false;

			// The period is driven through a PeriodControllerFrontend built on the scoreboard, and
			// the period buttons call this object directly.
			m_oPeriodController = new PeriodControllerFrontend(m_oScoreboard);
			m_oPeriodHandler.Source = m_oScoreboard.PeriodFormatted;
			m_oPeriodHandler.Controller = m_oPeriodController;
			m_oLeftPlayerScoreHandler.Source = m_oScoreboard.Team1PlayerScoreFormatted;
			m_oLeftPlayerScoreHandler.Controller = m_oScoreboard.Team1PlayerScoreController;
			m_oMatchNumberHandler.Source = m_oScoreboard.MatchNumberFormatted;
			m_oMatchNumberHandler.Controller = m_oScoreboard.MatchNumberController;
			m_oLeftTeamScoreHandler.Source = m_oScoreboard.Team1TeamScoreFormatted;
			m_oLeftTeamScoreHandler.Controller = m_oScoreboard.Team1TeamScoreController;
			m_oRightPlayerScoreHandler.Source = m_oScoreboard.Team2PlayerScoreFormatted;
			m_oRightPlayerScoreHandler.Controller = m_oScoreboard.Team2PlayerScoreController;
			m_oWeightHandler.Source = m_oScoreboard.WeightFormatted;
			m_oWeightHandler.Controller = m_oScoreboard.WeightController;
			m_oRightTeamScoreHandler.Source = m_oScoreboard.Team2TeamScoreFormatted;
			m_oRightTeamScoreHandler.Controller = m_oScoreboard.Team2TeamScoreController;

			// Created here rather than in the constructor, and its setter subscribes DataChanged,
			// which feeds lblCreatedBy.
			m_oCreatedByWatcher = new SourceGenericWatcher<string>();
			m_oCreatedByWatcher.Source = m_oScoreboard.CreatedBy;
			m_oCanStartMainClockWatcher.Source = m_oScoreboard.CanStartMainClock;
			m_oCanStopMainClockWatcher.Source = m_oScoreboard.CanStopMainClock;
			m_oCanResetMainClockWatcher.Source = m_oScoreboard.CanResetMainClock;
			m_oTimeoutTypeWatcher.Source = m_oScoreboard.TimeoutType;
			m_oCanToggleTimeOfDayWatcher.Source = m_oScoreboard.CanToggleTimeOfDay;
			m_oCanShowScoreboardWatcher.Source = m_oScoreboard.CanShowScoreboard;
			// The video control receives the scoreboard's player controller and video options; its
			// Configure link opens the Videos options tab.
			vpcVideoPlayerControl.VideoPlayerController = m_oScoreboard.VideoPlayerController;
			vpcVideoPlayerControl.VideoPlayerOptions = m_oScoreboard.Options.VideoPlayer;

			// Ties each team's logo file option to the ImageLocation of its picture box.
			m_oFileOptionAppliers = new FileOptionApplierList();
			m_oFileOptionAppliers.Add(new FileOptionApplier(m_oScoreboard.Options.Team1.Logo, picTeamLogoLeft, FileOptionApplier.PictureBoxPropertyEnum.ImageLocation));
			m_oFileOptionAppliers.Add(new FileOptionApplier(m_oScoreboard.Options.Team2.Logo, picTeamLogoRight, FileOptionApplier.PictureBoxPropertyEnum.ImageLocation));

			// Hidden at start; Enter and Leave on the LED controls move it, and IsFormActive sets
			// HideHighlight.
			ctlHighlight.TabStop = false;
			ctlHighlight.Visible = false;

			// Cover and Uncover on these controls bracket the redraws in ApplyOptions and
			// StretchContents.
			m_oCover = new RedrawCover(new Control[] { lblCreatedBy, btnPossessionLeft, btnPossessionRight,
			btnPossessionNone, picTeamLogoLeft, picTeamLogoRight });

			// Controls added as exceptions are left out; the listed labels have their fonts refit
			// whenever RefreshFont runs.
			m_oAutoSizeLabels = new TextAutoSize();
			m_oAutoSizeLabels.AddExceptControl(lblCreatedBy);
			m_oAutoSizeLabels.AddExceptControl(btnPossessionLeft);
			m_oAutoSizeLabels.AddExceptControl(btnPossessionRight);
			m_oAutoSizeLabels.AddExceptControl(btnPossessionNone);
			m_oAutoSizeLabels.AddControl(lblLeftPlayerScore);
			m_oAutoSizeLabels.AddControl(lblRightPlayerScore);
			m_oAutoSizeLabels.AddControl(lblMatchNumber);
			m_oAutoSizeLabels.AddControl(lblLeftTeamScore);
			m_oAutoSizeLabels.AddControl(lblRightTeamScore);
			m_oAutoSizeLabels.AddControl(lblPeriod);
			m_oAutoSizeLabels.AddControl(lblWeight);
			m_oAutoSizeLabels.AddControl(lblMainClockRunningState);
			m_oAutoSizeLabels.AddControl(lblMainClockSource);
			m_oAutoSizeLabels.AddControl(lblPossession);

			// StretchContents does nothing while m_oStretch is null, so size changes before this
			// line are not stretched.
			m_oStretch = new GALRARIX.Stretch.Stretch(this);
			m_oCover.Cover();
			m_oStretch.LoadProps();
			// For highlight before initial stretch
			UpdateHighlightVisible();
			// Stretches before ApplyOptions, which then sets texts and visibility and refits the
			// fonts.
			StretchContents();

			ApplyOptions();

			// The image comes from the scoreboard, and the title prefixes SCREEN_NAME with the
			// short version name.
			picScoreboardLogo.Image = m_oScoreboard.GetImageIcon();
			picScoreboardLogo.SizeMode = PictureBoxSizeMode.Zoom;
			Text = Scoreboard.VersionSignatureCheckShortName + " " + SCREEN_NAME;
		}

		/// <summary>
		/// Relies on Load having created these objects. Setting the clock and scoreboard properties
		/// to null also unsubscribes RunningChanged and OptionsChanged.
		/// </summary>
		private void frmControlScreen_Disposed(object sender, EventArgs e)
		{
			m_oMainClockSourceSelector.Dispose();
			m_oMainClockHandler.Dispose();
			m_oMainClockRunningStateClock = null;
			m_oLeftPlayerScoreHandler.Dispose();
			m_oMatchNumberHandler.Dispose();
			m_oLeftTeamScoreHandler.Dispose();
			m_oRightPlayerScoreHandler.Dispose();
			m_oWeightHandler.Dispose();
			m_oRightTeamScoreHandler.Dispose();
			m_oPeriodHandler.Dispose();
			m_oPeriodController.Dispose();
			m_oCreatedByWatcher.Dispose();
			m_oFileOptionAppliers.Dispose();
			vpcVideoPlayerControl.Dispose();
			m_oCanStartMainClockWatcher.Dispose();
			m_oCanStopMainClockWatcher.Dispose();
			m_oCanResetMainClockWatcher.Dispose();
			m_oTimeoutTypeWatcher.Dispose();
			m_oCanToggleTimeOfDayWatcher.Dispose();
			m_oCanShowScoreboardWatcher.Dispose();
			m_oKeyDebounce.Dispose();

			m_oScoreboard = null;
		}

		/// <summary>
		/// A close already under way (IsClosing), an application exit call or an owner closing
		/// proceeds untouched; every other close is handed to the scoreboard, which may cancel it.
		/// </summary>
		private void frmControlScreen_FormClosing(object sender, FormClosingEventArgs e)
		{
			// Make this allow non cancel if closing alread happened programatically.
			// It seem sthat others are allowed to cancel...
			if (IsClosing)
			{
				return;
			}

			if (e.CloseReason != CloseReason.ApplicationExitCall)
			{
				if (e.CloseReason == CloseReason.FormOwnerClosing)
				{
					// In any case, just allow closing to proceed.
					return;
				}

				// A property cannot be passed by ref, so e.Cancel goes through a local and is
				// written back after the call.
				bool tempCancel = e.Cancel;
				m_oScoreboard.FormClosing(ref tempCancel, m_oScoreboard.Options.ConfirmCloseScoreboard.Value);
				e.Cancel = tempCancel;
			}
		}

		// Update components with changes here.
		// NOTE: The "Me.m_oScoreboard.Name" data item is applied externally
		// as it is looked at bymodules regardless of whether this screen exists.
		// NOTE: Auto size controls are updated once at the end of every ApplyOptions run since these should not
		// need updates inbetween. This may be wrong if this was not actully just an options change.
		private void ApplyOptions()
		{
			// Auto hilights and redraw caused by font sizing causes weird flicker
			m_oCover.Cover();

			//
			// Apply Options
			//
			ScoreboardOptions oOptions = m_oScoreboard.Options;

			// Can change
			UpdateTimeoutButtons();
			// Caption labels and team names come straight from the current option values each time
			// options are applied.
			lblPeriod.Text = oOptions.TextPeriod.Value;
			lblLeftPlayerScore.Text = oOptions.TextTeam1Player.Value;
			lblRightPlayerScore.Text = oOptions.TextTeam2Player.Value;
			lblMatchNumber.Text = oOptions.TextMatchNumber.Value;
			lblWeight.Text = oOptions.TextWeight.Value;
			lblLeftTeamScore.Text = oOptions.Team1.Name.Value;
			lblRightTeamScore.Text = oOptions.Team2.Name.Value;

			// Videos
			vpcVideoPlayerControl.UpdateVideoQueues();
			// The video queues are refreshed even when videos are disabled, and Enabled then
			// follows the option.
			vpcVideoPlayerControl.Enabled = oOptions.VideosEnabled.Value;

			// Controller stuff
			cdTopDisplayContent.Options = oOptions.TopDisplayContent;
			// SetDigitType applies the digit type option to the LED controls on this form, and a
			// null exception collection is passed by ref.
			Collection TheExceptControls = null;
			CommonFunctions.SetDigitType(this, oOptions.DigitType.Value, ref TheExceptControls);

			// The debounce reads its timing settings from the options object it is given here.
			m_oKeyDebounce.Options = oOptions.KeyDebounce;

			// All seven number handlers share the same clear key from the options.
			m_oLeftPlayerScoreHandler.ClearKey = oOptions.KeyClearValue.Value;
			m_oMatchNumberHandler.ClearKey = oOptions.KeyClearValue.Value;
			m_oLeftTeamScoreHandler.ClearKey = oOptions.KeyClearValue.Value;
			m_oRightPlayerScoreHandler.ClearKey = oOptions.KeyClearValue.Value;
			m_oWeightHandler.ClearKey = oOptions.KeyClearValue.Value;
			m_oRightTeamScoreHandler.ClearKey = oOptions.KeyClearValue.Value;
			m_oPeriodHandler.ClearKey = oOptions.KeyClearValue.Value;

			// UseTeamScores shows or hides all four team score controls on each side together.
			lblLeftTeamScore.Visible = oOptions.UseTeamScores.Value;
			lednLeftTeamScore.Visible = oOptions.UseTeamScores.Value;
			btnLeftTeamScoreMinus1.Visible = oOptions.UseTeamScores.Value;
			btnLeftTeamScorePlus1.Visible = oOptions.UseTeamScores.Value;

			lblRightTeamScore.Visible = oOptions.UseTeamScores.Value;
			lednRightTeamScore.Visible = oOptions.UseTeamScores.Value;
			btnRightTeamScoreMinus1.Visible = oOptions.UseTeamScores.Value;
			btnRightTeamScorePlus1.Visible = oOptions.UseTeamScores.Value;

			oOptions = null;
			// Refits the label fonts once, after all the texts above have changed.
			m_oAutoSizeLabels.RefreshFont();

			// Runs after visibility changes, since hiding the team score controls can leave focus
			// on a control that can no longer take it.
			UpdateActiveControl();

			// Uncover ends the Cover started at the top of this method.
			m_oCover.Uncover();
		}

		/// <summary>
		/// When the focused control cannot take focus, for example after being hidden, focus moves
		/// forward to the next tab stop, wrapping around the form.
		/// </summary>
		private void UpdateActiveControl()
		{
			if (ActiveControl is object && !ActiveControl.CanFocus)
			{
				// Based on MS example and Form calls SelectNextControl Alt+mnemonic also broken this way.
				SelectNextControl(ActiveControl, true, true, false, true);
			}
		}

		/// <summary>
		/// Hides the highlight whenever the form is not active.
		/// </summary>
		private void UpdateHighlightVisible()
		{
			// Hide if Control is not visible or Form is not active.
			// Note: Visible gets set false if Form is not active, which makes selected control seem weird.
			// This fixes that.
			ctlHighlight.HideHighlight = !IsFormActive;
			ctlHighlight.SelectedElement(null, false);
		}

		/// <summary>
		/// Runs from ApplyOptions, so a changed timeout length shows at once, and from timeout type
		/// changes.
		/// </summary>
		private void UpdateTimeoutButtons()
		{
			UpdateTimeoutButton(btnTimeout1, TimeoutTypeEnum.Timeout1, m_oScoreboard.Options.TimeTimeout1.Value);
			UpdateTimeoutButton(btnTimeout2, TimeoutTypeEnum.Timeout2, m_oScoreboard.Options.TimeTimeout2.Value);
		}

		/// <summary>
		/// Nothing changes until the timeout watcher has a Source. If the active timeout matches
		/// this button, it reads "Cancel Timeout"; otherwise it reads "Timeout", a line break, and
		/// the option length in brackets. For example, while Timeout1 runs, btnTimeout1 shows
		/// Cancel Timeout and btnTimeout2 shows its own length.
		/// </summary>
		private void UpdateTimeoutButton(Button TheButton, TimeoutTypeEnum TheTimeoutType, System.TimeSpan TheTimespan)
		{
			if (m_oTimeoutTypeWatcher is object)
			{
				if (m_oTimeoutTypeWatcher.Source is null)
				{
					return;
				}

				TimeoutTypeEnum CurrentTimeoutType = m_oTimeoutTypeWatcher.Source.Data;
				if (CurrentTimeoutType == TheTimeoutType)
				{
					TheButton.Text = "Cancel Timeout";
				}
				else
				{
					TheButton.Text = "Timeout" + ControlChars.Cr + ControlChars.Lf + "(" + UIHelper.FormatTimeAsMinutesAndSeconds(TheTimespan) + ")";
				}
			}
		}

		private void m_oScoreboard_OptionsChanged(WrestlingScoreboardStandard sender)
		{
			ApplyOptions();
		}

		private void btnHelp_Click(object sender, EventArgs e)
		{
			m_oScoreboard.ShowHelp(new GALRARIX.Common.FormWrapper(this));
		}

		private void btnOptions_Click(object sender, EventArgs e)
		{
			m_oScoreboard.ShowOptions(new GALRARIX.Common.FormWrapper(this));
		}

		private void btnExit_Click(object sender, EventArgs e)
		{
			Close();
		}

		private void m_oMainClockRunningStateClock_RunningChanged(IClockSource sender, bool NewRunning)
		{
			UpdateMainClockRunningDisplay();
		}

		/// <summary>
		/// A constant running state from the source option overrides the clock. Otherwise the label
		/// follows the clock's Running flag, and with no clock at all the label is blanked.
		/// </summary>
		private void UpdateMainClockRunningDisplay()
		{
			bool TheIsRunning = false;
			bool TheIsBlank = false;
			switch (m_lMainClockConstantRunningState)
			{
				case MainClockSourceOption.ConstantRunningStateEnum.Running:
					{
						TheIsRunning = true;
						break;
					}

				case MainClockSourceOption.ConstantRunningStateEnum.Paused:
					{
						TheIsRunning = false;
						break;
					}

				default:
					{
						if (m_oMainClockRunningStateClock is null)
						{
							TheIsBlank = true;
						}
						else
						{
							TheIsRunning = m_oMainClockRunningStateClock.Running;
						}

						break;
					}
			}
			UpdateRunningDisplay(lblMainClockRunningState, TheIsRunning, TheIsBlank);
		}

		/// <summary>
		/// The blank case clears only the text and keeps the last colour.
		/// </summary>
		private void UpdateRunningDisplay(Label TheLabel, bool TheIsRunning, bool IsBlank)
		{
			if (IsBlank)
			{
				TheLabel.Text = "";
			}
			else if (TheIsRunning)
			{
				TheLabel.Text = "Running";
				TheLabel.ForeColor = Color.FromArgb(0, 192, 0);
			}
			else
			{
				TheLabel.Text = "Paused";
				TheLabel.ForeColor = Color.Red;
			}
		}

		/// <summary>
		/// Start and Stop act only when the current source has a controller; the timeout and
		/// time-of-day options were built with null.
		/// </summary>
		private void btnMainClockStart_Click(object sender, EventArgs e)
		{
			if (m_oMainClockHandler.Controller is object)
			{
				m_oMainClockHandler.Controller.StartRunning();
			}
		}

		private void btnMainClockStop_Click(object sender, EventArgs e)
		{
			if (m_oMainClockHandler.Controller is object)
			{
				m_oMainClockHandler.Controller.StopRunning();
			}
		}

		/// <summary>
		/// The scoreboard switches the source; the button text is updated when the selector reports
		/// the new current source.
		/// </summary>
		private void btnMainClockToggleTimeOfDay_Click(object sender, EventArgs e)
		{
			m_oScoreboard.ToggleTimeOfDay();
		}

		/// <summary>
		/// Labels the button with the view it would switch to, not the one now showing.
		/// </summary>
		private void UpdateMainClockToggleTimeOfDayButton()
		{
			if (m_oMainClockSourceSelector.CurrentSource == MainClockSourceEnum.TimeOfDay)
			{
				btnMainClockToggleTimeOfDay.Text = "Show Period Time";
			}
			else
			{
				btnMainClockToggleTimeOfDay.Text = "Show Time of Day";
			}
		}

		/// <summary>
		/// The debounce sees every raw key down before UIHelper gets the key event.
		/// </summary>
		private void frmControlScreen_KeyDown(object sender, KeyEventArgs e)
		{
			m_oKeyDebounce.KeyDown(e.KeyCode);
			if (UIHelper.ExecuteScoreboardActionForKeyDownScoreboardForm(e, m_oScoreboard, this))
			{
				return;
			}
		}

		private void frmControlScreen_KeyUp(object sender, KeyEventArgs e)
		{
			m_oKeyDebounce.KeyUp(e.KeyCode);
			if (UIHelper.ExecuteScoreboardActionForKeyUpScoreboardForm(e, m_oScoreboard, this))
			{
				return;
			}
		}

		/// <summary>
		/// Keys repeated within the debounce settings arrive here only once, and UIHelper maps them
		/// to scoreboard actions.
		/// </summary>
		private void m_oKeyDebounce_DebouncedKeyDown(object sender, Keys TheKey)
		{
			if (UIHelper.ExecuteScoreboardActionForKeyDebouncedScoreboardForm(TheKey, m_oScoreboard, this))
			{
				return;
			}
		}

		/// <summary>
		/// SizeChanged during a code-driven resize is ignored; CodeResizingChanged stretches once
		/// when that resize ends.
		/// </summary>
		private void frmControlScreen_SizeChanged(object sender, EventArgs e)
		{
			// While form is being resized by the code, avoid stretching each time: Things Are laggy,
			// especially since animations are used to speed things up.
			if (CodeResizing)
			{
				return;
			}

			// Setting window size directly, from options, etc.
			StretchContents();
		}

		/// <summary>
		/// At the start of a code resize the client size is saved; at the end the contents are
		/// stretched only if the size differs. For example, 960×540 becoming 961×541 stretches
		/// once, and returning to 960×540 does not stretch at all.
		/// </summary>
		private void frmControlScreen_CodeResizingChanged(BaseScoreboardForm sender, bool IsCodeResizing)
		{
			if (IsCodeResizing)
			{
				// Save size
				// We want to prevetn multiple resizings to be called if possible.
				// For some reason, without this, every changed size happens twice.
				m_CodeResizingSize = ClientSize;
				return;
			}

			if (m_CodeResizingSize != ClientSize)
			{
				StretchContents();
			}
		}

		// Loosely based off of MDStretch_Test.frmTest.StretchContents.
		private void StretchContents()
		{
			// Skipped until Load has created m_oStretch.
			if (m_oStretch is object)
			{
				m_oCover.Cover();
				Collection TheExceptControls = null;
				// Rescales the controls to the current client size; the labels then refit their
				// fonts to the new sizes, and the highlight is redrawn around the selection.
				m_oStretch.StretchProps(ref TheExceptControls);
				if (m_oAutoSizeLabels is object)
				{
					m_oAutoSizeLabels.RefreshFont();
				}
				ctlHighlight.SelectedElement(null, false);
				m_oCover.Uncover();
			}
		}

		/// <summary>
		/// Each score, match, weight and team button passes a signed delta to that value's
		/// scoreboard controller; the handler's range for that value is set in Load.
		/// </summary>
		private void btnLeftPlayerScoreMinus1_Click(object sender, EventArgs e)
		{
			m_oLeftPlayerScoreHandler.Controller.ChangeValue(-1L);
		}

		// This is used for score, match number, etc.
		private void btnLeftPlayerScorePlus1_Click(object sender, EventArgs e)
		{
			m_oLeftPlayerScoreHandler.Controller.ChangeValue(1L);
		}

		private void btnLeftPlayerScorePlus2_Click(object sender, EventArgs e)
		{
			m_oLeftPlayerScoreHandler.Controller.ChangeValue(2L);
		}

		private void btnLeftPlayerScorePlus3_Click(object sender, EventArgs e)
		{
			m_oLeftPlayerScoreHandler.Controller.ChangeValue(3L);
		}

		private void btnMatchNumberMinus1_Click(object sender, EventArgs e)
		{
			m_oMatchNumberHandler.Controller.ChangeValue(-1L);
		}

		// This is used for score, match number, etc.
		private void btnMatchNumberPlus1_Click(object sender, EventArgs e)
		{
			m_oMatchNumberHandler.Controller.ChangeValue(1L);
		}

		private void btnLeftTeamScoreMinus1_Click(object sender, EventArgs e)
		{
			m_oLeftTeamScoreHandler.Controller.ChangeValue(-1L);
		}

		// This is used for score, match number, etc.
		private void btnLeftTeamScorePlus1_Click(object sender, EventArgs e)
		{
			m_oLeftTeamScoreHandler.Controller.ChangeValue(1L);
		}

		private void btnRightPlayerScoreMinus1_Click(object sender, EventArgs e)
		{
			m_oRightPlayerScoreHandler.Controller.ChangeValue(-1L);
		}

		// This is used for score, match number, etc.
		private void btnRightPlayerScorePlus1_Click(object sender, EventArgs e)
		{
			m_oRightPlayerScoreHandler.Controller.ChangeValue(1L);
		}

		private void btnRightPlayerScorePlus2_Click(object sender, EventArgs e)
		{
			m_oRightPlayerScoreHandler.Controller.ChangeValue(2L);
		}

		private void btnRightPlayerScorePlus3_Click(object sender, EventArgs e)
		{
			m_oRightPlayerScoreHandler.Controller.ChangeValue(3L);
		}

		private void btnWeightMinus1_Click(object sender, EventArgs e)
		{
			m_oWeightHandler.Controller.ChangeValue(-1L);
		}

		// This is used for score, match number, etc.
		private void btnWeightPlus1_Click(object sender, EventArgs e)
		{
			m_oWeightHandler.Controller.ChangeValue(1L);
		}

		private void btnRightTeamScoreMinus1_Click(object sender, EventArgs e)
		{
			m_oRightTeamScoreHandler.Controller.ChangeValue(-1L);
		}

		// This is used for score, match number, etc.
		private void btnRightTeamScorePlus1_Click(object sender, EventArgs e)
		{
			m_oRightTeamScoreHandler.Controller.ChangeValue(1L);
		}

		/// <summary>
		/// The reset goes through UIHelper, which asks for confirmation before resetting the period
		/// time.
		/// </summary>
		private void btnMainClockReset_Click(object sender, EventArgs e)
		{
			UIHelper.PeriodTimeResetWithConfirmation(m_oScoreboard);
		}

		private void btnNewMatch_Click(object sender, EventArgs e)
		{
			// New match, correction, help and options dialogs receive this form wrapped in a
			// FormWrapper.
			UIHelper.ShowNewMatchDialog(new GALRARIX.Common.FormWrapper(this), m_oScoreboard);
		}

		/// <summary>
		/// The same button starts this timeout or cancels it, as its Cancel Timeout text shows.
		/// </summary>
		private void btnTimeout1_Click(object sender, EventArgs e)
		{
			m_oScoreboard.Timeout1Toggle();
		}

		private void btnTimeout2_Click(object sender, EventArgs e)
		{
			m_oScoreboard.Timeout2Toggle();
		}

		/// <summary>
		/// Reads the current value from the watcher's Source rather than from NewData, and greens
		/// or clears the Start button.
		/// </summary>
		private void m_oCanStartMainClockWatcher_DataChanged(SourceGenericWatcher<bool> sender, bool NewData)
		{
			UpdateStartButton(btnMainClockStart, m_oCanStartMainClockWatcher.Source.Data);
		}

		private void m_oCanStopMainClockWatcher_DataChanged(SourceGenericWatcher<bool> sender, bool NewData)
		{
			UpdateStopButton(btnMainClockStop, m_oCanStopMainClockWatcher.Source.Data);
		}

		/// <summary>
		/// Reset, time-of-day toggle and show-scoreboard buttons are enabled straight from their
		/// watched flags.
		/// </summary>
		private void m_oCanResetMainClockWatcher_DataChanged(SourceGenericWatcher<bool> sender, bool NewData)
		{
			btnMainClockReset.Enabled = NewData;
		}

		private void m_oCanToggleTimeOfDayWatcher_DataChanged(SourceGenericWatcher<bool> sender, bool NewData)
		{
			btnMainClockToggleTimeOfDay.Enabled = NewData;
		}

		/// <summary>
		/// The period buttons go through the frontend controller, which is also the period
		/// handler's Controller.
		/// </summary>
		private void btnPeriodMinus1_Click(object sender, EventArgs e)
		{
			m_oPeriodController.ChangeValue(-1L);
		}

		private void btnPeriodPlus1_Click(object sender, EventArgs e)
		{
			m_oPeriodController.ChangeValue(1L);
		}

		/// <summary>
		/// The buzzer starts on mouse down and stops on mouse up, so it sounds for as long as the
		/// button is held.
		/// </summary>
		private void btnSoundBuzzer_MouseDown(object sender, MouseEventArgs e)
		{
			m_oScoreboard.SoundBuzzerStart();
		}

		private void btnSoundBuzzer_MouseUp(object sender, MouseEventArgs e)
		{
			m_oScoreboard.SoundBuzzerStop();
		}

		private void btnShowScoreboard_Click(object sender, EventArgs e)
		{
			m_oScoreboard.ShowScoreboard();
		}

		private void m_oCanShowScoreboardWatcher_DataChanged(SourceGenericWatcher<bool> sender, bool NewData)
		{
			btnShowScoreboard.Enabled = NewData;
		}

		private void btnCorrection_Click(object sender, EventArgs e)
		{
			UIHelper.ShowCorrectionScreen(new GALRARIX.Common.FormWrapper(this), m_oScoreboard);
		}

		/// <summary>
		/// The enabled colours match the designer's plus and minus buttons: lime for Start, light
		/// red for Stop; a disabled button is made transparent.
		/// </summary>
		private void UpdateStartButton(Button TheButton, bool CanUse)
		{
			if (CanUse)
			{
				TheButton.Enabled = true;
				TheButton.BackColor = Color.Lime;
			}
			else
			{
				TheButton.Enabled = false;
				TheButton.BackColor = Color.Transparent;
			}
		}

		private void UpdateStopButton(Button TheButton, bool CanUse)
		{
			if (CanUse)
			{
				TheButton.Enabled = true;
				TheButton.BackColor = Color.FromArgb(255, 75, 75);
			}
			else
			{
				TheButton.Enabled = false;
				TheButton.BackColor = Color.Transparent;
			}
		}

		private void m_oTimeoutTypeWatcher_DataChanged(SourceGenericWatcher<TimeoutTypeEnum> sender, TimeoutTypeEnum NewData)
		{
			UpdateTimeoutButtons();
		}

		/// <summary>
		/// Hooked only to the LED displays in the designer setters, so the highlight follows
		/// keyboard focus among them.
		/// </summary>
		private void HighlightElement_Enter(object sender, EventArgs e)
		{
			ctlHighlight.SelectedElement((Control)sender, false);
		}

		private void HighlightElement_Leave(object sender, EventArgs e)
		{
			ctlHighlight.ElementNotSelected((Control)sender);
		}

		/// <summary>
		/// Adds nothing beyond the base scaling.
		/// </summary>
		protected override void ScaleControl(System.Drawing.SizeF factor, BoundsSpecified specified)
		{
			base.ScaleControl(factor, specified);
		}

		// If Form is active then show highlight else hide
		private void frmControlScreen_Activated(object sender, EventArgs e)
		{
			IsFormActive = true;
		}

		private void frmControlScreen_Deactivate(object sender, EventArgs e)
		{
			// KeyUp events stop reaching the form once it is inactive, so the debounce's pending
			// key-up state is cleared here.
			IsFormActive = false;
			m_oKeyDebounce.ClearKeyUpRequirements();
		}

		private bool m_IsFormActive;
		private bool IsFormActive
		{
			get
			{
				return m_IsFormActive;
			}

			// Ignores repeated values, so the highlight updates only on a real change of
			// activation.
			set
			{
				if (value == m_IsFormActive)
				{
					return;
				}

				m_IsFormActive = value;
				UpdateHighlightVisible();
			}
		}

		private void frmControlScreen_Shown(object sender, EventArgs e)
		{
			// Shown and FormClosed add this form to, and remove it from, the scoreboard's
			// RegistrationMain UnlicensedNoticeContainers list.
			m_oScoreboard.RegistrationMain.UnlicensedNoticeContainers.Add(this);
		}

		private void frmControlScreen_FormClosed(object sender, FormClosedEventArgs e)
		{
			m_oScoreboard.RegistrationMain.UnlicensedNoticeContainers.Remove(this);
		}

		/// <summary>
		/// Shows the scoreboard's CreatedBy text whenever it changes.
		/// </summary>
		private void m_oCreatedByWatcher_DataChanged(SourceGenericWatcher<string> sender, string NewData)
		{
			lblCreatedBy.Text = NewData;
		}

		private void vpcVideoPlayerControl_ConfigureClicked(VideoPlayerControl sender, EventArgs e)
		{
			m_oScoreboard.ShowOptions(new FormWrapper(this), frmOptions.OptionsTabEnum.Videos);
		}

		private SourceSelector<MainClockSourceEnum, MainClockSourceOption> m_oMainClockSourceSelector;

		/// <summary>
		/// Rebinds the clock handler to the chosen source and controller, and swaps the
		/// running-state clock, whose setter moves the RunningChanged subscription. The clock and
		/// constant state must be set before UpdateMainClockRunningDisplay reads them.
		/// </summary>
		private void MainClockSourceSelectorCurrentChanged(MainClockSourceOption SourceOption)
		{
			m_oMainClockHandler.Source = SourceOption.Source;
			m_oMainClockHandler.Controller = SourceOption.Controller;
			lblMainClockSource.Text = SourceOption.DisplayText;
			m_oMainClockRunningStateClock = SourceOption.Clock;
			m_lMainClockConstantRunningState = SourceOption.ConstantRunningState;
			UpdateMainClockRunningDisplay();
			UpdateMainClockToggleTimeOfDayButton();
		}

		// ******************************************************
		// Standard Auto Size Controls
		private TextAutoSize m_oAutoSizeLabels;
		// ******************************************************

		// Calculated by Form, but not by Bounds, so when we resize form due to old size + 1, it triggers a Window resize only then
		// to stretch again - an infinite loop.
		private System.Drawing.Size m_CodeResizingSize;
	}
}
