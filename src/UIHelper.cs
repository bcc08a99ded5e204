/*
 * Maps key presses on scoreboard forms to scoreboard actions and adds small helpers for dialogs,
 * time text and fonts. Key-down handlers first try the CTRL-ALT-SHIFT general handler, then
 * compare the key to the keys configured in the scoreboard options; key-up only stops the buzzer
 * that key-down started. Debounced keys pass down a chain from the scoreboard-form level (F11) to
 * the form level (help, options, period and dialogs) to the scoreboard level (clock, timeouts,
 * scores), and end at the video player triggers. Each handler returns true when it consumed the
 * key and false so the caller can handle it.
 */
using System;
using System.Drawing;
using System.Security.Cryptography;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.LED;
using GALRARIX.Scoreboard;
using Microsoft.VisualBasic;
namespace Wrestling_Scoreboard_Standard
{
	internal static partial class UIHelper
	{
		/// <summary>
		/// GetTeamExportImportPath returns this value when it is non-empty; when it is empty or
		/// null, the path is looked up again.
		/// </summary>
		private static string m_sTeamExportImportPath = "";
		
		internal static LEDTypeEnum[] AllowedDigitTypes = new LEDTypeEnum[] {LEDTypeEnum.Segments, LEDTypeEnum.SegmentsThicker};
		
		/// <summary>
		/// Key-down entry for a BaseScoreboardForm. If the general handler declines, the owner is
		/// wrapped in a FormWrapper and passed to the form level, which tests the general handler
		/// again; that second test only repeats a check that has already returned false.
		/// </summary>
		public static bool ExecuteScoreboardActionForKeyDownScoreboardForm(KeyEventArgs TheKeyEventArgs, WrestlingScoreboardStandard TheScoreboard, BaseScoreboardForm Owner)
		{
			//Perform general-level actions first
			if (ExecuteGeneralActionForKeyDown(TheKeyEventArgs, TheScoreboard)) {
				return true;
			}
			
			return ExecuteScoreboardActionForKeyDownForm(TheKeyEventArgs, TheScoreboard, new FormWrapper(Owner));
		}
		
		
		public static bool ExecuteScoreboardActionForKeyUpScoreboardForm(KeyEventArgs TheKeyEventArgs, WrestlingScoreboardStandard TheScoreboard, BaseScoreboardForm Owner)
		{
			return ExecuteScoreboardActionForKeyUpForm(TheKeyEventArgs, TheScoreboard, new FormWrapper(Owner));
		}
		
		
		public static bool ExecuteScoreboardActionForKeyDownForm(KeyEventArgs TheKeyEventArgs, WrestlingScoreboardStandard TheScoreboard, FormWrapper Owner)
		{
			//Perform general-level actions first
			if (ExecuteGeneralActionForKeyDown(TheKeyEventArgs, TheScoreboard)) {
				//The general-level action was taken, don't do any additional action
				return true;
			}
			
			return ExecuteScoreboardActionForKeyDown(TheKeyEventArgs, TheScoreboard);
		}
		
		
		public static bool ExecuteScoreboardActionForKeyUpForm(KeyEventArgs TheKeyEventArgs, WrestlingScoreboardStandard TheScoreboard, FormWrapper Owner)
		{
			return ExecuteScoreboardActionForKeyUp(TheKeyEventArgs, TheScoreboard);
		}
		
		
		
		public static bool ExecuteScoreboardActionForKeyDown(KeyEventArgs TheKeyEventArgs, WrestlingScoreboardStandard TheScoreboard)
		{
			//Perform general-level actions first
			if (ExecuteGeneralActionForKeyDown(TheKeyEventArgs, TheScoreboard)) {
				//The general-level action was taken, don't do any additional action
				return true;
			}
			
            // Only the configured buzzer key is handled on key-down. It starts the buzzer, and the
            // matching key-up stops it, so the buzzer sounds for as long as the key is held.
            if (TheKeyEventArgs.KeyCode == TheScoreboard.Options.KeyBuzzerSound.Value) {
				TheScoreboard.SoundBuzzerStart();
			} else {
				// key wasn't matched
				return false;
			}
			
			return true;
		}
		
		
		public static bool ExecuteScoreboardActionForKeyUp(KeyEventArgs TheKeyEventArgs, WrestlingScoreboardStandard TheScoreboard)
		{
            // Key-up pairs with key-down's SoundBuzzerStart; any other key is reported as
            // unhandled.
            if (TheKeyEventArgs.KeyCode == TheScoreboard.Options.KeyBuzzerSound.Value) {
				TheScoreboard.SoundBuzzerStop();
			} else {
				// key wasn't matched
				return false;
			}

			return true;
		}
		
		
		
		private static bool ExecuteGeneralActionForKeyDown(KeyEventArgs TheKeyEventArgs, WrestlingScoreboardStandard TheScoreboard)
		{
			// All three modifiers must be down. With them, only R is handled, so CTRL-ALT-SHIFT
			// plus any other key returns false and falls through to the configured keys.
			if (TheKeyEventArgs.Control && TheKeyEventArgs.Alt && TheKeyEventArgs.Shift) {
				// CTRL-ALT-SHIFT must be held for this special keyboard handler
				switch (TheKeyEventArgs.KeyCode) {
					case Keys.R:
						// CTRL-ALT-SHIFT-R : Check registration
						TheScoreboard.CheckRegistrationDuringRun(WrestlingScoreboardStandard.DuringRunReasonEnum.DuringRun);
						break;
		
					default:
						return false;
				}
			} else {
				// CTRL-ALT-SHIFT has to be held for this keyboard handler
				return false;
			}

			//The action was taken, don't do any additional action
			return true;
		}

		
		public static bool ExecuteScoreboardActionForKeyDebouncedScoreboardForm(Keys TheKeyCode, WrestlingScoreboardStandard TheScoreboard, BaseScoreboardForm Owner)
		{
			switch (TheKeyCode) {
				// F11 is tested before any configured key, so it toggles full screen even when an
				// option key is also set to F11.
				case Keys.F11:
					Owner.FlipFullScreen();
					break;

				default:
                    return ExecuteScoreboardActionForKeyDebouncedForm(TheKeyCode, TheScoreboard, new FormWrapper(Owner));
			}
			return true;
		}
		
		
		public static bool ExecuteScoreboardActionForKeyDebouncedForm(Keys TheKeyCode, WrestlingScoreboardStandard TheScoreboard, FormWrapper Owner)
		{
			// The fixed keys F1 and F2 come before the configured keys. In the else-if chain the
			// first match wins: if KeyPeriodPlus1 and KeyNewMatch were both F5, F5 would only add
			// one to the period.
			if (TheKeyCode == Keys.F1) {
				TheScoreboard.ShowHelp(Owner);
			} else if (TheKeyCode == Keys.F2) {
				TheScoreboard.ShowOptions(Owner);
            } else if (TheKeyCode == TheScoreboard.Options.KeyPeriodClockReset.Value) {
				PeriodTimeResetWithConfirmation(TheScoreboard);
            } else if (TheKeyCode == TheScoreboard.Options.KeyPeriodPlus1.Value) {
				PeriodChangeValue(TheScoreboard, 1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyPeriodMinus1.Value) {
				PeriodChangeValue(TheScoreboard, -1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyNewMatch.Value) {
				ShowNewMatchDialog(Owner, TheScoreboard);
            } else if (TheKeyCode == TheScoreboard.Options.KeyShowCorrectionScreen.Value) {
				ShowCorrectionScreen(Owner, TheScoreboard);
			} else {
				// Keys not matched here go to the scoreboard level, which needs no owner form.
				return ExecuteScoreboardActionForKeyDebounced(TheKeyCode, TheScoreboard);
			}
			
			return true;
		}
		
		
		
		
		public static bool ExecuteScoreboardActionForKeyDebounced(Keys TheKeyCode, WrestlingScoreboardStandard TheScoreboard)
		{
			// Escape is hard-wired and cannot be reassigned through the options.
			if (TheKeyCode == Keys.Escape) {
				TheScoreboard.CheckWeakReferences();
            } else if (TheKeyCode == TheScoreboard.Options.KeyPeriodClockStart.Value) {
				TheScoreboard.PeriodTimeController.StartRunning();
            } else if (TheKeyCode == TheScoreboard.Options.KeyPeriodClockStop.Value) {
				TheScoreboard.PeriodTimeController.StopRunning();
            } else if (TheKeyCode == TheScoreboard.Options.KeyTimeout1.Value) {
				TheScoreboard.Timeout1Toggle();
            } else if (TheKeyCode == TheScoreboard.Options.KeyTimeout2.Value) {
				TheScoreboard.Timeout2Toggle();
            } else if (TheKeyCode == TheScoreboard.Options.KeyShowGameClockTimeOfDay.Value) {
				TheScoreboard.ToggleTimeOfDay();
            } else if (TheKeyCode == TheScoreboard.Options.KeyShowScoreboard.Value) {
				TheScoreboard.ShowScoreboard();
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam1PlayerScorePlus1.Value) {
				TheScoreboard.Team1PlayerScoreController.ChangeValue(1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam1PlayerScorePlus2.Value) {
                TheScoreboard.Team1PlayerScoreController.ChangeValue(2L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam1PlayerScorePlus3.Value) {
                TheScoreboard.Team1PlayerScoreController.ChangeValue(3L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam1PlayerScoreMinus1.Value) {
				TheScoreboard.Team1PlayerScoreController.ChangeValue(-1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam2PlayerScorePlus1.Value) {
				TheScoreboard.Team2PlayerScoreController.ChangeValue(1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam2PlayerScorePlus2.Value) {
                TheScoreboard.Team2PlayerScoreController.ChangeValue(2L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam2PlayerScorePlus3.Value) {
                TheScoreboard.Team2PlayerScoreController.ChangeValue(3L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam2PlayerScoreMinus1.Value) {
				TheScoreboard.Team2PlayerScoreController.ChangeValue(-1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyMatchNumberPlus1.Value) {
				TheScoreboard.MatchNumberController.ChangeValue(1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyMatchNumberMinus1.Value) {
				TheScoreboard.MatchNumberController.ChangeValue(-1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyWeightPlus1.Value) {
				TheScoreboard.WeightController.ChangeValue(1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyWeightMinus1.Value) {
				TheScoreboard.WeightController.ChangeValue(-1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam1TeamScorePlus1.Value) {
				TheScoreboard.Team1TeamScoreController.ChangeValue(1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam1TeamScoreMinus1.Value) {
				TheScoreboard.Team1TeamScoreController.ChangeValue(-1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam2TeamScorePlus1.Value) {
				TheScoreboard.Team2TeamScoreController.ChangeValue(1L);
            } else if (TheKeyCode == TheScoreboard.Options.KeyTeam2TeamScoreMinus1.Value) {
				TheScoreboard.Team2TeamScoreController.ChangeValue(-1L);
			} else {
				// Last resort: the video player gets the key, and its answer decides whether the
				// key counts as handled.
				if (TheScoreboard.VideoPlayerController.TriggerKeyPressed(TheKeyCode)) {
					return true;
				}				
				return false;
			}
			
			return true;
		}
		
		/// <summary>
		/// A PeriodControllerFrontend is built for a single change and disposed right after it.
		/// </summary>
		private static void PeriodChangeValue(WrestlingScoreboardStandard TheScoreboard, long TheChangeAmount)
		{
			var _control = new PeriodControllerFrontend(TheScoreboard);
			_control.ChangeValue(TheChangeAmount);
			_control.Dispose();
		}
		
		public static void ShowNewMatchDialog(FormWrapper Owner, WrestlingScoreboardStandard TheScoreboard)
		{
			// The dialog is modal. It is disposed once ShowDialog returns, because a form shown
			// with ShowDialog is not disposed when it closes.
			var _frmNewMatch = new frmNewMatch();
			_frmNewMatch.Scoreboard = TheScoreboard;
			_frmNewMatch.ShowDialog(Owner);
			_frmNewMatch.Dispose();
		}
		
		
		public static string FormatTimeAsMinutesAndSeconds(TimeSpan TheTime)
		{
			// format as minutes and seconds
			string _sTime = "";
			
			// The total is rounded to whole seconds before it is split. For 59.6 s this gives 60,
			// so the result is "1:00" and not "0:60"; for 125.6 s it gives 126, so the result is
			// "2:06".
			double _dOriginalSeconds = TheTime.TotalSeconds;
			double _dSeconds = _dOriginalSeconds;
			// Math.Round rounds halves to even, so 2.5 s becomes 2 and 3.5 s becomes 4. The
			// checked cast throws OverflowException if the seconds exceed the long range.
			long _lWholeNumberMinutes = checked((long)Math.Round(_dSeconds)) / 60L;
			if (_lWholeNumberMinutes > 0L) {
				_sTime = _sTime + _lWholeNumberMinutes.ToString() + ":";
			}
			_dSeconds = Math.Round(_dSeconds) % 60;
			long _lWholeNumberSeconds = checked((long)Math.Round(_dSeconds));
			// An empty string means no minutes part was added, so the seconds are written without
			// padding (42.4 s gives "42"). After a minutes part they are padded to two digits.
			if ((_sTime ?? "") == "") {
				_sTime = _sTime + _lWholeNumberSeconds.ToString();
			} else {
				_sTime = _sTime + _lWholeNumberSeconds.ToString().PadLeft(2, '0');
			}
			
			return _sTime;
		}
	
		
		public static string FormatTimeAsSeconds(TimeSpan TheTime)
		{
			// Whole seconds with the same half-to-even rounding, for example 89.5 s gives "90" and
			// 90.5 s gives "90".
			return checked((long)Math.Round(TheTime.TotalSeconds)).ToString();
		}
		
		public static void ShowCorrectionScreen(FormWrapper OwningForm, WrestlingScoreboardStandard TheScoreboard)
		{
			var _frmCorrection = new frmCorrection();
			_frmCorrection.Scoreboard = TheScoreboard;
			_frmCorrection.ShowDialog(OwningForm);
			_frmCorrection.Dispose();
		}

		public static void AdjustFont(ref Font TheFontToAdjust, Font TheAdjustmentsFont)
		{
			// This replaces the caller's reference with a newly built font; the font it held
			// before is not disposed here.
			TheFontToAdjust = GetAdjustedFont(TheFontToAdjust, TheAdjustmentsFont);
		}
		
		public static Font GetAdjustedFont(Font BaseFont, Font AdjustmentsFont)
		{
			// The family and style come from AdjustmentsFont, and the size and unit from BaseFont.
			// A 12pt Regular Arial base with an 8pt Bold Consolas adjustment gives 12pt Bold
			// Consolas.
			return new Font(AdjustmentsFont.FontFamily, BaseFont.Size, AdjustmentsFont.Style, BaseFont.Unit);
		}
		
		public static void ArrowKeys_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
		{
			// Marking the arrow keys as input keys makes the control receive KeyDown for them,
			// where WinForms would otherwise use them to move focus.
			if (e.KeyCode == Keys.Left | e.KeyCode == Keys.Right | e.KeyCode == Keys.Up | e.KeyCode == Keys.Down) {
				e.IsInputKey = true;
			}
		}
		
		
		private static string GetTeamExportImportPath()
		{
			// A non-empty stored path is returned at once, with no lookup of the folder.
			if ((m_sTeamExportImportPath ?? "") != ("")) {
				// already computed, return the stored path
				return m_sTeamExportImportPath;
			}
			
			string _sPath = null;
			try {
                // The path is the user's Personal (Documents) folder. If the lookup throws, an
                // empty string is returned. The result is not written to m_sTeamExportImportPath,
                // so each call repeats the lookup while that field is empty.
                _sPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal);
			} catch (Exception) {
				// Access denied or something, don't export
				_sPath = "";
			}
			
			return _sPath;
		}
		
		
		
		internal delegate void ImportTeamCompleteDelegate();
	}
}
