/*
 * Carries settings from the earlier wrestling scoreboard into the current option objects.
 * CanUpgradeFromPreviousVersion only checks that the old program's registry key exists under the
 * current user. InsertPreviousVersionOptions rebuilds the old option store with its defaults and
 * overlays the values saved in the registry. It then copies each value onto the matching new
 * option, remapping shortcut keys through InsertKey so that no two options share a key. Last, it
 * turns the old window settings into a new list of screens and hands that list to the scoreboard,
 * which replaces its screen profile.
 */
using System;
using System.Linq;
using GALRARIX;
using GALRARIX.Options;
using GALRARIX.OptionsModular;
using GALRARIX.LED;
using GALRARIX.Registration;
using System.Windows.Forms;
using GALRARIX.Timing;
using GALRARIX.Common;
using System.Drawing;
using GALRARIX.NetworkScoreboard;
using GALRARIX.Scoreboard;
using Microsoft.VisualBasic;
namespace Wrestling_Scoreboard_Standard
{
    /// <summary>
    /// Implements IOptionsUpgrader and holds no state of its own, so every upgrade call reads the
    /// registry again.
    /// </summary>
    class OptionsUpgraderWrestlingStandardV2 : IOptionsUpgrader
    {
        /// <summary>
        /// Name of the old program's registry key, used for the existence check, for loading the
        /// old values and for looking up saved window positions, so all three read the same subkey.
        /// </summary>
        private const string cProgramName = "Wrestling Scoreboard Standard";

        /// <summary>
        /// Names under which the old shortcut keys are added to the old store and read back; the
        /// same constant is used at both ends, since the store is looked up by these strings.
        /// </summary>
        private const string cKStartStopClock = "StartStopClock";
        private const string cKResetClock = "ResetClock";
        private const string cKResetMatch = "ResetMatch";
        private const string cKHomeScorePlus1 = "HomeScorePlus1";
        private const string cKVisitorScorePlus1 = "VisitorScorePlus1";
        private const string cKPeriodPlus1 = "PeriodPlus1";
        private const string cKBuzzer = "Buzzer";
        private const string cKSGameClockSwitch = "GameClockSwitch";
        private const string cKTimeOut = "TimeOut";

        /// <summary>
        /// Names of the old color options, used the same way as the key names.
        /// </summary>
        private const string cCFormBackground = "FormBackground";
        private const string cCNumberBackground = "NumberBackground";
        private const string cCMatchNumber = "MatchNumber";
        private const string cCScoresHome = "ScoresHome";
        private const string cCScoresVisitor = "ScoresVisitor";
        private const string cCText = "Text";
        private const string cCPeriodTime = "PeriodTime";
        private const string cCSelectedElement = "SelectedElement";

        /// <summary>
        /// This text option is both a switch and a width: a value above zero turns on the
        /// selected-element frame, and the number sets its thickness.
        /// </summary>
        private const string cTSelectedThickness = "SelectedThicknes";
        private const string cTTeamNameHome = "TeamNameHome";
        private const string cTTeamNameVisitor = "TeamNameVisitor";
        private const string cTPlayerNameHome = "PlayerNameHome";
        private const string cTPlayerNameVisitor = "PlayerNameVisitor";
        private const string cPScoreboard = "ScoreboardPicture";
        /// <summary>
        /// Stored as text; the control screen is carried over only when it parses to exactly 1.
        /// </summary>
        private const string cTShowControlScreen = "ShowControlScreen";
        private const string cTPeriodLength1 = "PeriodLength1";
        private const string cTPeriodLength2 = "PeriodLength2";
        private const string cTPeriodLength3 = "PeriodLength3";
        private const string cTPeriodLength4 = "PeriodLength4";
        private const string cTPeriodLength5 = "PeriodLength5";
        private const string cTPeriodLength6 = "PeriodLength6";
        private const string cTPeriodLength7 = "PeriodLength7";
        private const string cTPeriodLength8 = "PeriodLength8";
        private const string cTPeriodLength9 = "PeriodLength9";
        internal const string cTMatch = "Match";
        internal const string cTPeriod = "Period";
        internal const string cTWeight = "Weight";
        internal const string cTDMatch = "Match";
        internal const string cTDPeriod = "Period";
        internal const string cTDWeight = "Weight";
        private const string cTTimeOutLength = "TimeOutLength";
        internal const string cTShowHelpAfterSplash = "ShowHelpAfterSplash";

        /// <summary>
        /// Any nonzero value makes the upgrade read saved window sizes and positions.
        /// </summary>
        private const string cTSaveWindowState = "SaveWindowState";

        private const string cDDigitType = "DigitType";

        private const string cDPeriodDirection = "PeriodDirection";

        public OptionsUpgraderWrestlingStandardV2()
        { }

        /// <summary>
        /// Name of the version we are upgrading from.
        /// </summary>
        public string PreviousVersionProgramName
        {
            get
            {
                // Fixed display name of the old version, separate from the registry key name in
                // cProgramName.
                return "Wrestling Scoreboard Standard v2";
            }
        }

        /// <summary>
        /// Checks the system to see if we can upgrade.
        /// </summary>
        public bool CanUpgradeFromPreviousVersion()
        {
            // Any exception while opening the key counts as a missing key, so the upgrade is
            // skipped.
            try
            {
                // Opens the subkey where Visual Basic's SaveSetting stores program settings;
                // OpenSubKey returns null when the key is absent.
                Microsoft.Win32.RegistryKey RK = My.MyProject.Computer.Registry.CurrentUser.
                    OpenSubKey("Software\\VB and VBA Program Settings\\" + cProgramName);
                if (RK == null)
                    return false;
                // The key was opened only to test for it, so it is closed right away.
                RK.Close();
                return true;
            }
            catch (Exception)
            {
                //not found
                return false;
            }
        }

        /// <summary>
        /// Fill the Scoreboard options using the prior version.
        /// </summary>
        /// <param name="V3Options">The version 3 scoreboard options.</param>
        public void InsertPreviousVersionOptions(ScoreboardOptions V3Options,
            WrestlingScoreboardStandard V3Scoreboard, IWin32Window owner)
        {
            // Without an options object there is nothing to fill, so the call does nothing.
            if (V3Options == null)
                return;

            // With no saved old settings, the new options keep whatever values they already have
            // and no screens are replaced.
            if (!CanUpgradeFromPreviousVersion())
                return;
            InsertV2ScoreboardOptions(V3Options, V3Scoreboard, owner);
        }

        /// <summary>
        /// Insert the Version 2 Scoreboard options into the new option store.
        /// </summary>
        private void InsertV2ScoreboardOptions(ScoreboardOptions V3Options, 
            WrestlingScoreboardStandard V3Scoreboard, IWin32Window owner)
        {
            if (V3Options == null)
                return;
            // Builds the old store with defaults and overlays the registry values, so options the
            // old program never saved come through as the old defaults rather than the new ones.
            OptionStore V2ScoreboardOptions = GetV2ScoreboardOptions();

            ScoreboardOptions NewOptions = V3Options;

            // Keys are copied one by one through InsertKey, and the order matters: each call
            // clears any other option already holding that key, so when two old keys collide the
            // option assigned later keeps it. New actions with no old counterpart get no key. The
            // old start/stop key becomes the start key, and stop stays unassigned.
            InsertKey(NewOptions.KeyPeriodClockStart, V2ScoreboardOptions[cKStartStopClock]);
            InsertKey(NewOptions.KeyPeriodClockStop, Keys.None);
            InsertKey(NewOptions.KeyPeriodClockReset, V2ScoreboardOptions[cKResetClock]);
            InsertKey(NewOptions.KeyTimeout1, V2ScoreboardOptions[cKTimeOut]);
            InsertKey(NewOptions.KeyTimeout2, Keys.None);
            InsertKey(NewOptions.KeyShowGameClockTimeOfDay, V2ScoreboardOptions[cKSGameClockSwitch]);
            InsertKey(NewOptions.KeyPeriodPlus1, V2ScoreboardOptions[cKPeriodPlus1]);
            InsertKey(NewOptions.KeyPeriodMinus1, Keys.None);
            InsertKey(NewOptions.KeyClearValue, Keys.None);
            InsertKey(NewOptions.KeyNewMatch, V2ScoreboardOptions[cKResetMatch]);
            InsertKey(NewOptions.KeyBuzzerSound, V2ScoreboardOptions[cKBuzzer]);
            InsertKey(NewOptions.KeyShowScoreboard, Keys.None);
            InsertKey(NewOptions.KeyShowCorrectionScreen, Keys.None);
            InsertKey(NewOptions.KeyTeam1PlayerScorePlus1, V2ScoreboardOptions[cKHomeScorePlus1]);
            InsertKey(NewOptions.KeyTeam1PlayerScorePlus2, Keys.None);
            InsertKey(NewOptions.KeyTeam1PlayerScorePlus3, Keys.None);
            InsertKey(NewOptions.KeyTeam1PlayerScoreMinus1, Keys.None);
            InsertKey(NewOptions.KeyMatchNumberPlus1, Keys.None);
            InsertKey(NewOptions.KeyMatchNumberMinus1, Keys.None);
            InsertKey(NewOptions.KeyTeam1TeamScorePlus1, Keys.None);
            InsertKey(NewOptions.KeyTeam1TeamScoreMinus1, Keys.None);
            InsertKey(NewOptions.KeyTeam2PlayerScorePlus1, V2ScoreboardOptions[cKVisitorScorePlus1]);
            InsertKey(NewOptions.KeyTeam2PlayerScorePlus2, Keys.None);
            InsertKey(NewOptions.KeyTeam2PlayerScorePlus3, Keys.None);
            InsertKey(NewOptions.KeyTeam2PlayerScoreMinus1, Keys.None);
            InsertKey(NewOptions.KeyWeightPlus1, Keys.None);
            InsertKey(NewOptions.KeyWeightMinus1, Keys.None);
            InsertKey(NewOptions.KeyTeam2TeamScorePlus1, Keys.None);
            InsertKey(NewOptions.KeyTeam2TeamScoreMinus1, Keys.None);
            // The nine period lengths and the time-out length copy straight across; unsaved ones
            // carry the defaults from GetV2ScoreboardOptions, for example 2 minutes for period 1
            // and 30 seconds for period 5.
            NewOptions.TimePeriodLength1.Value = V2ScoreboardOptions.get_Time(cTPeriodLength1);
            NewOptions.TimePeriodLength2.Value = V2ScoreboardOptions.get_Time(cTPeriodLength2);
            NewOptions.TimePeriodLength3.Value = V2ScoreboardOptions.get_Time(cTPeriodLength3);
            NewOptions.TimePeriodLength4.Value = V2ScoreboardOptions.get_Time(cTPeriodLength4);
            NewOptions.TimePeriodLength5.Value = V2ScoreboardOptions.get_Time(cTPeriodLength5);
            NewOptions.TimePeriodLength6.Value = V2ScoreboardOptions.get_Time(cTPeriodLength6);
            NewOptions.TimePeriodLength7.Value = V2ScoreboardOptions.get_Time(cTPeriodLength7);
            NewOptions.TimePeriodLength8.Value = V2ScoreboardOptions.get_Time(cTPeriodLength8);
            NewOptions.TimePeriodLength9.Value = V2ScoreboardOptions.get_Time(cTPeriodLength9);
            NewOptions.TimeTimeout1.Value = V2ScoreboardOptions.get_Time(cTTimeOutLength);
            // The old program had fewer colors, so one old color feeds several new ones. The text
            // color goes to both team names, both player names, and text and borders. The
            // period-time color goes to the clock and the period, and the match-number color goes
            // to the match number and the weight.
            NewOptions.ColorBackground.Value = V2ScoreboardOptions.get_Color(cCFormBackground);
            NewOptions.ColorNumberBackground.Value = V2ScoreboardOptions.get_Color(cCNumberBackground);
            NewOptions.ColorTeam1Name.Value = V2ScoreboardOptions.get_Color(cCText);
            NewOptions.ColorTeam2Name.Value = V2ScoreboardOptions.get_Color(cCText);
            NewOptions.ColorTeam1PlayerName.Value = V2ScoreboardOptions.get_Color(cCText);
            NewOptions.ColorTeam2PlayerName.Value = V2ScoreboardOptions.get_Color(cCText);
            NewOptions.ColorTextAndBorders.Value = V2ScoreboardOptions.get_Color(cCText);
            NewOptions.ColorPeriodClock.Value = V2ScoreboardOptions.get_Color(cCPeriodTime);
            NewOptions.ColorPeriod.Value = V2ScoreboardOptions.get_Color(cCPeriodTime);
            NewOptions.ColorMatchNumber.Value = V2ScoreboardOptions.get_Color(cCMatchNumber);
            NewOptions.ColorWeight.Value = V2ScoreboardOptions.get_Color(cCMatchNumber);
            NewOptions.ColorTeam1Score.Value = V2ScoreboardOptions.get_Color(cCScoresHome);
            NewOptions.ColorTeam2Score.Value = V2ScoreboardOptions.get_Color(cCScoresVisitor);
            // Conversion.Val reads the leading number of the text and gives 0 for text that does
            // not start with one, so non-numeric text turns the frame off.
            NewOptions.SelectedElementDisplayScreenEnabled.Value = Conversion.Val(V2ScoreboardOptions.get_Text(cTSelectedThickness)) > 0;
            NewOptions.SelectedElementDisplayScreenColor.Value = V2ScoreboardOptions.get_Color(cCSelectedElement);
            // Thickness is capped at 3 and rounded: a stored "5" gives 3 and "2" gives 2, and
            // since Math.Round rounds halves to even, "2.5" gives 2. When the frame is off, as
            // with the default "0", thickness is still set to 3.
            if (Conversion.Val(V2ScoreboardOptions.get_Text(cTSelectedThickness)) > 0)
                NewOptions.SelectedElementDisplayScreenThickness.Value = (int)Math.Round(Math.Min(Conversion.Val(V2ScoreboardOptions.get_Text(cTSelectedThickness)), 3));
            else
                NewOptions.SelectedElementDisplayScreenThickness.Value = 3;
            NewOptions.TextPeriod.Value = V2ScoreboardOptions.get_Text(cTPeriod);
            NewOptions.TextTeam1Player.Value = V2ScoreboardOptions.get_Text(cTPlayerNameHome);
            NewOptions.TextTeam2Player.Value = V2ScoreboardOptions.get_Text(cTPlayerNameVisitor);
            NewOptions.TextMatchNumber.Value = V2ScoreboardOptions.get_Text(cTMatch);
            NewOptions.TextWeight.Value = V2ScoreboardOptions.get_Text(cTWeight);
            ((FileOption)NewOptions.PictureScoreboardLogo).Value = V2ScoreboardOptions.get_Picture(cPScoreboard);
            NewOptions.PeriodClockDirection.Value = V2ScoreboardOptions.get_ClockDirection(cDPeriodDirection);
            // The old digit type is applied only if it appears in UIHelper.AllowedDigitTypes;
            // otherwise the loop finds no match and the new option keeps its current value.
            foreach (LEDTypeEnum AllowedType in UIHelper.AllowedDigitTypes)
            {
                if (V2ScoreboardOptions.get_DigitType(cDDigitType) == AllowedType)
                {
                    NewOptions.DigitType.Value = V2ScoreboardOptions.get_DigitType(cDDigitType);
                    break;
                }
            }
            NewOptions.Team1.Name.Value = V2ScoreboardOptions.get_Text(cTTeamNameHome);
            NewOptions.Team2.Name.Value = V2ScoreboardOptions.get_Text(cTTeamNameVisitor);
            // These three have no old equivalent and are set to fixed values rather than left as
            // they were.
            NewOptions.ConfirmPeriodTimeReset.Value = false;
            NewOptions.ConfirmCloseScoreboard.Value = true;
            NewOptions.UseTeamScores.Value = true;
            NewOptions = null;
            // Screens are converted last, from the same old store, after all option values are in
            // place.
            InsertV2ScoreboardScreens(V2ScoreboardOptions, V3Scoreboard, owner);
        }

        /// <summary>
        /// The option store setup for the Version 2 Scoreboard. This is based on the constuctor
        /// new OptionStore version from the app that has all the options with thier default values.
        /// This will allow us to get the setting out of the registry and into the options.
        /// </summary>
        /// <returns>Has the Version 2 options with defaults and setting from
        /// the registry.</returns>
        private OptionStore GetV2ScoreboardOptions()
        {
            // NOTE: We are cutting and pasting the constructor from version 2 but not keeping any 
            // changes since we are using this just for converting. This means you should not make
            // changes here unless you do so very carefully.
            OptionStore SBOptionStore = new OptionStore();

            // Registers the keys the old program refused as shortcuts before any key option is
            // added.
            DisallowedKeys(SBOptionStore);
            // Old default keys, each replaced by the value loaded from the registry further down
            // when one was saved.
            SBOptionStore.KeyAdd(cKStartStopClock, Keys.S, "");
            SBOptionStore.KeyAdd(cKResetClock, Keys.R, "");
            SBOptionStore.KeyAdd(cKResetMatch, Keys.M, "");
            SBOptionStore.KeyAdd(cKHomeScorePlus1, Keys.Q, "");
            SBOptionStore.KeyAdd(cKVisitorScorePlus1, Keys.W, "");
            SBOptionStore.KeyAdd(cKPeriodPlus1, Keys.P, "");
            SBOptionStore.KeyAdd(cKBuzzer, Keys.B, "");
            SBOptionStore.KeyAdd(cKSGameClockSwitch, Keys.C, "");

            SBOptionStore.KeyAdd(cKTimeOut, Keys.Pause, "");
            // Old default colors, for example dark gray (64, 64, 64) for the form background.
            SBOptionStore.ColorAdd(cCFormBackground, Color.FromArgb(64, 64, 64), "");
            SBOptionStore.ColorAdd(cCNumberBackground, Color.Black, "");
            SBOptionStore.ColorAdd(cCMatchNumber, Color.Orange, "");
            SBOptionStore.ColorAdd(cCScoresHome, Color.Green, "");
            SBOptionStore.ColorAdd(cCScoresVisitor, Color.Red, "");
            SBOptionStore.ColorAdd(cCText, Color.White, "");
            SBOptionStore.ColorAdd(cCPeriodTime, Color.Yellow, "");
            SBOptionStore.ColorAdd(cCSelectedElement, Color.Orange, "");
            // The thickness default of "0" means an upgrade with no saved value leaves the
            // selected-element frame off.
            SBOptionStore.TextAdd(cTSelectedThickness, 0.ToString(), "");
            SBOptionStore.TextAdd(cTTeamNameHome, "Home Team", "");
            SBOptionStore.TextAdd(cTTeamNameVisitor, "Visitor Team", "");
            SBOptionStore.TextAdd(cTPlayerNameHome, "Home Contender", "");
            SBOptionStore.TextAdd(cTPlayerNameVisitor, "Visitor Contender", "");
            SBOptionStore.TextAdd(cTMatch, "Match", "");
            SBOptionStore.TextAdd(cTPeriod, "Period", "");
            SBOptionStore.TextAdd(cTWeight, "Weight", "");
            // Flags are stored as text "1" or "0" and are parsed later with Conversion.Val during
            // the screen conversion.
            SBOptionStore.TextAdd(cTSaveWindowState, 1.ToString(), "");
            SBOptionStore.PictureAdd(cPScoreboard, "", "");
            SBOptionStore.TextAdd(cTShowControlScreen, 1.ToString(), "");

            SBOptionStore.TextAdd(cTShowHelpAfterSplash, 1.ToString(), "");

            // Default period lengths are 2, 2 and 2 minutes, then 1 minute, 30 s, 30 s, 1 minute,
            // 30 s and 30 s; the time-out defaults to 30 s.
            SBOptionStore.TimeAdd(cTPeriodLength1, new TimeSpan(0, 2, 0), "");
            SBOptionStore.TimeAdd(cTPeriodLength2, new TimeSpan(0, 2, 0), "");
            SBOptionStore.TimeAdd(cTPeriodLength3, new TimeSpan(0, 2, 0), "");
            SBOptionStore.TimeAdd(cTPeriodLength4, new TimeSpan(0, 1, 0), "");
            SBOptionStore.TimeAdd(cTPeriodLength5, new TimeSpan(0, 0, 30), "");
            SBOptionStore.TimeAdd(cTPeriodLength6, new TimeSpan(0, 0, 30), "");
            SBOptionStore.TimeAdd(cTPeriodLength7, new TimeSpan(0, 1, 0), "");
            SBOptionStore.TimeAdd(cTPeriodLength8, new TimeSpan(0, 0, 30), "");
            SBOptionStore.TimeAdd(cTPeriodLength9, new TimeSpan(0, 0, 30), "");
            SBOptionStore.TimeAdd(cTTimeOutLength, new TimeSpan(0, 0, 30), "");

            // The period clock counts down unless the old program saved another direction.
            SBOptionStore.ClockDirectionAdd(cDPeriodDirection, TimeKeeper.CountDirectionEnum.Down, "");

            // Other Section allowed digit types
            SBOptionStore.DigitTypeAdd(cDDigitType, LEDTypeEnum.Segments, "");

            // ======================================================
            // Load the values from the registry.
            SBOptionStore.LoadFromRegistry(cProgramName);

            return SBOptionStore;

        }
        /// <summary>
        /// Disallowed Keys that the Scoreboard can never use as shortcut keys.
        /// </summary>
        /// <param name="SBOptionStore">OptionStore we are applying to.</param>
        private void DisallowedKeys(OptionStore SBOptionStore)
        {
            //Keys the app cannot see
            SBOptionStore.KeyDisallow(Keys.Escape);
            SBOptionStore.KeyDisallow(Keys.F1);
            SBOptionStore.KeyDisallow(Keys.F2);
            SBOptionStore.KeyDisallow(Keys.F10);
            SBOptionStore.KeyDisallow(Keys.F11);
            SBOptionStore.KeyDisallow(Keys.Capital);
            SBOptionStore.KeyDisallow(Keys.Tab);
            SBOptionStore.KeyDisallow(Keys.Menu);
            //Keys used for number controllers.
            SBOptionStore.KeyDisallow(Keys.Oemplus);
            SBOptionStore.KeyDisallow(Keys.OemMinus);
            SBOptionStore.KeyDisallow(Keys.Return);
            SBOptionStore.KeyDisallow(Keys.Subtract);
            SBOptionStore.KeyDisallow(Keys.Add);
            SBOptionStore.KeyDisallow(Keys.OemPeriod);
            SBOptionStore.KeyDisallow(Keys.Decimal);
            SBOptionStore.KeyDisallow(Keys.NumLock);
            SBOptionStore.KeyDisallow(Keys.Scroll);
            SBOptionStore.KeyDisallow(Keys.LWin);
            SBOptionStore.KeyDisallow(Keys.RWin);
            SBOptionStore.KeyDisallow(Keys.Apps);
            SBOptionStore.KeyDisallow(Keys.D0);
            SBOptionStore.KeyDisallow(Keys.D1);
            SBOptionStore.KeyDisallow(Keys.D2);
            SBOptionStore.KeyDisallow(Keys.D3);
            SBOptionStore.KeyDisallow(Keys.D4);
            SBOptionStore.KeyDisallow(Keys.D5);
            SBOptionStore.KeyDisallow(Keys.D6);
            SBOptionStore.KeyDisallow(Keys.D7);
            SBOptionStore.KeyDisallow(Keys.D8);
            SBOptionStore.KeyDisallow(Keys.D9);
            SBOptionStore.KeyDisallow(Keys.NumPad0);
            SBOptionStore.KeyDisallow(Keys.NumPad1);
            SBOptionStore.KeyDisallow(Keys.NumPad2);
            SBOptionStore.KeyDisallow(Keys.NumPad3);
            SBOptionStore.KeyDisallow(Keys.NumPad4);
            SBOptionStore.KeyDisallow(Keys.NumPad5);
            SBOptionStore.KeyDisallow(Keys.NumPad6);
            SBOptionStore.KeyDisallow(Keys.NumPad7);
            SBOptionStore.KeyDisallow(Keys.NumPad8);
            SBOptionStore.KeyDisallow(Keys.NumPad9);
            SBOptionStore.KeyDisallow(Keys.Up);
            SBOptionStore.KeyDisallow(Keys.Down);
            SBOptionStore.KeyDisallow(Keys.Left);
            SBOptionStore.KeyDisallow(Keys.Right);
            SBOptionStore.KeyDisallow(Keys.OemSemicolon);
            SBOptionStore.KeyDisallow(Keys.Space);

        }

        /// <summary>
        /// We need to check the key for going in and overwrite it as needed.
        /// </summary>
        private void InsertKey(KeyOption TheKeyOption, Keys NewKey)
        {
            // A disallowed key becomes Keys.None, so the option ends up unassigned rather than
            // holding a key the program will not accept.
            if (TheKeyOption.IsKeyDisallowed(NewKey))
                NewKey = Keys.None;
            // Any other option already bound to this key is cleared, which keeps each key on one
            // option. The lookup skips TheKeyOption itself, so reassigning its own key does not
            // clear it.
            KeyOption TheOption = TheKeyOption.GetKeyOptionUsingKeyExcludingSelf(NewKey);
            if (TheOption != null)
            {
                TheOption.Value = Keys.None;
            }
            TheKeyOption.Value = NewKey;
        }

        /// <summary>
        /// Insert the Version 2 Scoreboard Screen options into the new option store.
        /// </summary>
        /// <param name="V2ScoreboardOptions">The Version 2 options.</param>
        private void InsertV2ScoreboardScreens(OptionStore V2ScoreboardOptions,
            WrestlingScoreboardStandard V3Scoreboard, IWin32Window owner)
        {
            // Collects the new screens; nothing reaches the scoreboard until ReplaceProfileScreens
            // is called at the end.
            ReplaceProfileScreenList ReplaceProfileScreens =
                new ReplaceProfileScreenList();

            // Set to true by InsertV2ScoreboardNormalScreen whenever it adds an enabled screen.
            bool HaveScreenEnabled = false;

            // Saved positions are read only when the old save-window-state flag parses to nonzero;
            // with the default "1" they are read.
            bool SaveSizeAndPosition = Conversion.Val(V2ScoreboardOptions.get_Text(cTSaveWindowState)) != 0;

            // The display screen is always requested as enabled and is kept so it can be forced on
            // below.
            ReplaceProfileScreen MainScreen = InsertV2ScoreboardNormalScreen("Scoreboard",
                WrestlingScoreboardStandard.SCREEN_TYPE_ID_DISPLAY_LANDSCAPE, true, SaveSizeAndPosition,
                ReplaceProfileScreens, ref HaveScreenEnabled);

            // The control screen is enabled only if the old flag is exactly 1 and the scoreboard
            // either already allows the control screen or its registration check for that feature
            // returns Enable. Because of short-circuiting, the registration check runs only when
            // the flag is 1 and the screen is not already allowed.
            bool ControlScreenEnable = Conversion.Val(V2ScoreboardOptions.get_Text(cTShowControlScreen)) == 1 &&
                (V3Scoreboard.IsControlScreenEnabled() || V3Scoreboard.RegistrationFeatureEnable(WrestlingScoreboardStandard.LicensedFeatureTypeEnum.ControlScreen, owner) == RegMain.FeatureStateReturn.Enable);
            InsertV2ScoreboardNormalScreen("Control",
                WrestlingScoreboardStandard.SCREEN_TYPE_ID_CONTROL, ControlScreenEnable, SaveSizeAndPosition,
                ReplaceProfileScreens, ref HaveScreenEnabled);

            // Makes sure the new profile has at least one enabled screen.
            if (!HaveScreenEnabled)
                MainScreen.Enabled = true;

            // Hands over the complete list, replacing the scoreboard's existing screens.
            V3Scoreboard.ReplaceProfileScreens(ReplaceProfileScreens);
        }

        /// <summary>
        /// Builds one screen entry in interactive mode, adds it to the list and returns it. When no
        /// saved window state is read or found, maximized, full-screen and bounds keep
        /// ReplaceProfileScreen's defaults; otherwise they come from the state stored under the
        /// program and window name.
        /// </summary>
        private ReplaceProfileScreen InsertV2ScoreboardNormalScreen(string WindowName,
            string ScreenTypeId, bool ScreenEnabled, bool SaveSizeAndPosition, ReplaceProfileScreenList ReplaceProfileScreens,
            ref bool HaveScreenEnabled)
        {
            WindowStateOption NormalFormWindowState = null;
            if (SaveSizeAndPosition)
                NormalFormWindowState = WindowState.GetWindowStateNormalForm(cProgramName, WindowName);
            ReplaceProfileScreen NewScreen = new ReplaceProfileScreen();
            NewScreen.Enabled = ScreenEnabled;
            NewScreen.ScreenTypeId = ScreenTypeId;
            NewScreen.FormStateMode = FormState.FormStateModeEnum.Interactive;
            if (NormalFormWindowState != null)
            {
                NewScreen.IsMaximized = NormalFormWindowState.Maximized.Value;
                NewScreen.IsFullScreen = NormalFormWindowState.FullScreen.Value;
                // Bounds are rebuilt from the stored left, top, width and height.
                NewScreen.CurrentBounds = new Rectangle(NormalFormWindowState.WindowLeft.Value,
                    NormalFormWindowState.WindowTop.Value, NormalFormWindowState.WindowWidth.Value,
                    NormalFormWindowState.WindowHeight.Value);
            }
            ReplaceProfileScreens.Add(NewScreen);
            if (NewScreen.Enabled)
                HaveScreenEnabled = true;
            return NewScreen;
        }


    }
}
