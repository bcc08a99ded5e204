/*
 * Copies settings saved by the v2 scoreboard into the v3 ScoreboardOptions and screen profile.
 * InsertV2Options first checks that the v2 registry key exists. InsertV2ScoreboardOptions then
 * builds a v2 OptionStore, loads it from the registry and copies keys, times, colors, texts, logo,
 * clock direction, digit type and team names across. Keys pass through InsertKey, which drops
 * disallowed keys and takes a key away from any other option holding it. A scoreboard screen and a
 * control screen are then built and handed to ReplaceProfileScreens. All members are static.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;
using Microsoft.VisualBasic.PowerPacks;
using Wrestling_Scoreboard_Standard;

namespace Wrestling_Scoreboard_Standard
{
    internal class OptionsUpgrader
    {
        #region "Constructor"

        public OptionsUpgrader()
        {
        }

        #endregion

        #region "Constants"

        // Option Store Name
        private const string cProgramName = "Wrestling Scoreboard Standard";

        #region "Version 2 Constants"

        // Key Option Names
        private const string cKStartStopClock = "StartStopClock";
        private const string cKResetClock = "ResetClock";
        private const string cKResetMatch = "ResetMatch";
        private const string cKHomeScorePlus1 = "HomeScorePlus1";
        private const string cKVisitorScorePlus1 = "VisitorScorePlus1";
        private const string cKPeriodPlus1 = "PeriodPlus1";
        private const string cKBuzzer = "Buzzer";
        private const string cKSGameClockSwitch = "GameClockSwitch";
        private const string cKTimeOut = "TimeOut";

        // Color Option Names
        private const string cCFormBackground = "FormBackground";
        private const string cCNumberBackground = "NumberBackground";
        private const string cCMatchNumber = "MatchNumber";
        private const string cCScoresHome = "ScoresHome";
        private const string cCScoresVisitor = "ScoresVisitor";
        private const string cCText = "Text";
        private const string cCPeriodTime = "PeriodTime";
        private const string cCSelectedElement = "SelectedElement";

        // Text Display Option Names
        private const string cTSelectedThickness = "SelectedThicknes";
        private const string cTTeamNameHome = "TeamNameHome";
        private const string cTTeamNameVisitor = "TeamNameVisitor";
        private const string cTPlayerNameHome = "PlayerNameHome";
        private const string cTPlayerNameVisitor = "PlayerNameVisitor";

        // Time Option Names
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

        // Picture Option Names
        private const string cPScoreboard = "ScoreboardPicture";

        // TextDefault Option Names
        internal const string cTDMatch = "Match";
        internal const string cTDPeriod = "Period";
        internal const string cTDWeight = "Weight";

        // Text Option Names
        private const string cTTimeOutLength = "TimeOutLength";
        private const string cTShowControlScreen = "ShowControlScreen";
        internal const string cTShowHelpAfterSplash = "ShowHelpAfterSplash";
        private const string cTSaveWindowState = "SaveWindowState";

        // Clock Direction Option Name
        private const string cDPeriodDirection = "PeriodDirection";

        // Digit Type Option Name
        private const string cDDigitType = "DigitType";

        #endregion

        #endregion

        #region "Version 2 Properties"

        /// <summary>
        /// Yields "Wrestling Scoreboard Standard v2". The upgrade itself reads settings under
        /// cProgramName, without the suffix.
        /// </summary>
        public static string V2ProgramName
        {
            get
            {
                return cProgramName + " v2";
            }
        }

        #endregion

        #region "Functions"

        #region "Upgrader"

        /// <summary>
        /// Checks the current user's registry for the key under which VB's SaveSetting stores this
        /// program's values. OpenSubKey opens it read-only and returns null when it is missing. Any
        /// exception, such as a denied read, also counts as no v2 data.
        /// </summary>
        public static bool CanUpgradeFromV2()
        {
            // try to see if program info exists in registry
            RegistryKey TheKey;
            try
            {
                TheKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\Wrestling Scoreboard Standard");
            }
            catch (Exception)
            {
                return false;
            }

            if (TheKey == null)
                return false;

            // Only existence matters, so the handle is released at once.
            TheKey.Close();
            return true;
        }

        #endregion

        #region "V2 Upgrader"

        /// <summary>
        /// With no v3 options to fill or no v2 registry key, this returns without touching
        /// anything.
        /// </summary>
        public static void InsertV2Options(ScoreboardOptions V3Options, WrestlingScoreboardStandard V3Scoreboard, IWin32Window owner)
        {
            if (V3Options == null)
                return;

            if (!CanUpgradeFromV2())
                return;

            InsertV2ScoreboardOptions(V3Options, V3Scoreboard, owner);
        }

        private static void InsertV2ScoreboardOptions(ScoreboardOptions V3Options, WrestlingScoreboardStandard V3Scoreboard, IWin32Window owner)
        {
            if (V3Options == null)
                return;

            // get options from V2 settings
            GALRARIX.Options.OptionStore V2ScoreboardOptions = GetV2ScoreboardOptions();

            // insert options into V3 settings

            var withBlock = V3Options;

            // program keys
            InsertKey(withBlock.KeyPeriodClockStart, V2ScoreboardOptions[cKStartStopClock]);
            // Options with no v2 counterpart are set to Keys.None. InsertKey clears any other
            // option holding the same key, so the order of these calls decides who keeps a
            // duplicated key, and later lines win.
            InsertKey(withBlock.KeyPeriodClockStop, Keys.None);
            InsertKey(withBlock.KeyPeriodClockReset, V2ScoreboardOptions[cKResetClock]);
            InsertKey(withBlock.KeyTimeout1, V2ScoreboardOptions[cKTimeOut]);
            InsertKey(withBlock.KeyTimeout2, Keys.None);
            InsertKey(withBlock.KeyShowGameClockTimeOfDay, V2ScoreboardOptions[cKSGameClockSwitch]);
            InsertKey(withBlock.KeyPeriodPlus1, V2ScoreboardOptions[cKPeriodPlus1]);
            InsertKey(withBlock.KeyPeriodMinus1, Keys.None);
            InsertKey(withBlock.KeyClearValue, Keys.None);
            InsertKey(withBlock.KeyNewMatch, V2ScoreboardOptions[cKResetMatch]);
            InsertKey(withBlock.KeyBuzzerSound, V2ScoreboardOptions[cKBuzzer]);
            InsertKey(withBlock.KeyShowScoreboard, Keys.None);
            InsertKey(withBlock.KeyShowCorrectionScreen, Keys.None);
            // The v2 home and visitor score keys map to the team 1 and team 2 player score plus
            // one.
            InsertKey(withBlock.KeyTeam1PlayerScorePlus1, V2ScoreboardOptions[cKHomeScorePlus1]);
            InsertKey(withBlock.KeyTeam1PlayerScorePlus2, Keys.None);
            InsertKey(withBlock.KeyTeam1PlayerScorePlus3, Keys.None);
            InsertKey(withBlock.KeyTeam1PlayerScoreMinus1, Keys.None);
            InsertKey(withBlock.KeyMatchNumberPlus1, Keys.None);
            InsertKey(withBlock.KeyMatchNumberMinus1, Keys.None);
            InsertKey(withBlock.KeyTeam1TeamScorePlus1, Keys.None);
            InsertKey(withBlock.KeyTeam1TeamScoreMinus1, Keys.None);
            InsertKey(withBlock.KeyTeam2PlayerScorePlus1, V2ScoreboardOptions[cKVisitorScorePlus1]);
            InsertKey(withBlock.KeyTeam2PlayerScorePlus2, Keys.None);
            InsertKey(withBlock.KeyTeam2PlayerScorePlus3, Keys.None);
            InsertKey(withBlock.KeyTeam2PlayerScoreMinus1, Keys.None);
            InsertKey(withBlock.KeyWeightPlus1, Keys.None);
            InsertKey(withBlock.KeyWeightMinus1, Keys.None);
            InsertKey(withBlock.KeyTeam2TeamScorePlus1, Keys.None);
            InsertKey(withBlock.KeyTeam2TeamScoreMinus1, Keys.None);

            // program times
            withBlock.TimePeriodLength1.Value = V2ScoreboardOptions.get_Time(cTPeriodLength1);
            withBlock.TimePeriodLength2.Value = V2ScoreboardOptions.get_Time(cTPeriodLength2);
            withBlock.TimePeriodLength3.Value = V2ScoreboardOptions.get_Time(cTPeriodLength3);
            withBlock.TimePeriodLength4.Value = V2ScoreboardOptions.get_Time(cTPeriodLength4);
            withBlock.TimePeriodLength5.Value = V2ScoreboardOptions.get_Time(cTPeriodLength5);
            withBlock.TimePeriodLength6.Value = V2ScoreboardOptions.get_Time(cTPeriodLength6);
            withBlock.TimePeriodLength7.Value = V2ScoreboardOptions.get_Time(cTPeriodLength7);
            withBlock.TimePeriodLength8.Value = V2ScoreboardOptions.get_Time(cTPeriodLength8);
            withBlock.TimePeriodLength9.Value = V2ScoreboardOptions.get_Time(cTPeriodLength9);
            // The single v2 timeout length sets only the first v3 timeout length.
            withBlock.TimeTimeout1.Value = V2ScoreboardOptions.get_Time(cTTimeOutLength);

            // program colors
            withBlock.ColorBackground.Value = V2ScoreboardOptions.get_Color(cCFormBackground);
            withBlock.ColorNumberBackground.Value = V2ScoreboardOptions.get_Color(cCNumberBackground);
            // v2 has one text color, so it goes to all five v3 name and text/border colors. The
            // period-time and match-number colors below are likewise shared by two v3 options
            // each.
            withBlock.ColorTeam1Name.Value = V2ScoreboardOptions.get_Color(cCText);
            withBlock.ColorTeam2Name.Value = V2ScoreboardOptions.get_Color(cCText);
            withBlock.ColorTeam1PlayerName.Value = V2ScoreboardOptions.get_Color(cCText);
            withBlock.ColorTeam2PlayerName.Value = V2ScoreboardOptions.get_Color(cCText);
            withBlock.ColorTextAndBorders.Value = V2ScoreboardOptions.get_Color(cCText);
            withBlock.ColorPeriodClock.Value = V2ScoreboardOptions.get_Color(cCPeriodTime);
            withBlock.ColorPeriod.Value = V2ScoreboardOptions.get_Color(cCPeriodTime);
            withBlock.ColorMatchNumber.Value = V2ScoreboardOptions.get_Color(cCMatchNumber);
            withBlock.ColorWeight.Value = V2ScoreboardOptions.get_Color(cCMatchNumber);
            withBlock.ColorTeam1Score.Value = V2ScoreboardOptions.get_Color(cCScoresHome);
            withBlock.ColorTeam2Score.Value = V2ScoreboardOptions.get_Color(cCScoresVisitor);
            // Val reads the leading number and gives 0 for text that doesn't start with one, so
            // only a positive stored thickness turns the highlight on. The starting value "0"
            // leaves it off.
            withBlock.SelectedElementDisplayScreenEnabled.Value =
                (Conversion.Val(V2ScoreboardOptions.get_Text(cTSelectedThickness)) > 0);
            withBlock.SelectedElementDisplayScreenColor.Value = V2ScoreboardOptions.get_Color(cCSelectedElement);
            // A positive thickness is capped at 3 and rounded with Math.Round's default to-even
            // rule, then converted with overflow checking. "2.6" gives 3, "2.5" gives 2 and "7"
            // gives 3, while "0.4" turns the highlight on yet yields 0. Zero, negative or
            // non-numeric text falls back to 3.
            if (Conversion.Val(V2ScoreboardOptions.get_Text(cTSelectedThickness)) > 0) {
                withBlock.SelectedElementDisplayScreenThickness.Value =
                    checked((int) Math.Round(Math.Min(Conversion.Val(V2ScoreboardOptions.get_Text(cTSelectedThickness)), 3d)));
            } else {
                withBlock.SelectedElementDisplayScreenThickness.Value = 3;
            }

            // program texts
            withBlock.TextPeriod.Value = V2ScoreboardOptions.get_Text(cTPeriod);
            withBlock.TextTeam1Player.Value = V2ScoreboardOptions.get_Text(cTPlayerNameHome);
            withBlock.TextTeam2Player.Value = V2ScoreboardOptions.get_Text(cTPlayerNameVisitor);
            withBlock.TextMatchNumber.Value = V2ScoreboardOptions.get_Text(cTMatch);
            withBlock.TextWeight.Value = V2ScoreboardOptions.get_Text(cTWeight);

            // program logos
            ((GALRARIX.OptionsModular.FileOption) withBlock.PictureScoreboardLogo).Value = V2ScoreboardOptions.get_Picture(cPScoreboard);

            // program clock direction
            withBlock.PeriodClockDirection.Value = V2ScoreboardOptions.get_ClockDirection(cDPeriodDirection);

            // program digit types
            foreach (GALRARIX.LED.LEDTypeEnum TheLEDType in UIHelper.AllowedDigitTypes) {
                // The v2 digit type is copied only if it appears in UIHelper.AllowedDigitTypes,
                // and otherwise DigitType keeps its current v3 value. The loop stops at the first
                // match.
                if (V2ScoreboardOptions.get_DigitType(cDDigitType) == TheLEDType) {
                    withBlock.DigitType.Value = V2ScoreboardOptions.get_DigitType(cDDigitType);
                    break;
                }
            }

            // Team Names
            withBlock.Team1.Name.Value = V2ScoreboardOptions.get_Text(cTTeamNameHome);
            withBlock.Team2.Name.Value = V2ScoreboardOptions.get_Text(cTTeamNameVisitor);

            // program show prompts
            withBlock.ConfirmPeriodTimeReset.Value = false;

            // These prompt and team-score settings have no v2 source and are set to fixed values.
            withBlock.ConfirmCloseScoreboard.Value = true;

            // use team scores
            withBlock.UseTeamScores.Value = true;

            // program screens
            InsertV2ScoreboardScreens(V2ScoreboardOptions, V3Scoreboard, owner);
        }

        #region "V2 Options"

        /// <summary>
        /// Builds the v2 OptionStore in a fixed order. The disallowed keys are set first, then
        /// every name the upgrade reads is added with a starting value. LoadFromRegistry under
        /// cProgramName runs last, once all names exist.
        /// </summary>
        private static GALRARIX.Options.OptionStore GetV2ScoreboardOptions()
        {
            // create the Options store
            var V2ScoreboardOptions = new GALRARIX.Options.OptionStore();

            // set keys we don't want
            DisallowedKeys(V2ScoreboardOptions);

            // program keys
            V2ScoreboardOptions.KeyAdd(cKStartStopClock, Keys.S);
            V2ScoreboardOptions.KeyAdd(cKResetClock, Keys.R);
            V2ScoreboardOptions.KeyAdd(cKResetMatch, Keys.M);
            V2ScoreboardOptions.KeyAdd(cKHomeScorePlus1, Keys.Q);
            V2ScoreboardOptions.KeyAdd(cKVisitorScorePlus1, Keys.W);
            V2ScoreboardOptions.KeyAdd(cKPeriodPlus1, Keys.P);
            V2ScoreboardOptions.KeyAdd(cKBuzzer, Keys.B);
            V2ScoreboardOptions.KeyAdd(cKSGameClockSwitch, Keys.C);
            V2ScoreboardOptions.KeyAdd(cKTimeOut, Keys.Pause);

            // program colors
            V2ScoreboardOptions.ColorAdd(cCFormBackground, Color.FromArgb(64, 64, 64));
            V2ScoreboardOptions.ColorAdd(cCNumberBackground, Color.Black);
            V2ScoreboardOptions.ColorAdd(cCMatchNumber, Color.Orange);
            V2ScoreboardOptions.ColorAdd(cCScoresHome, Color.Green);
            V2ScoreboardOptions.ColorAdd(cCScoresVisitor, Color.Red);
            V2ScoreboardOptions.ColorAdd(cCText, Color.White);
            V2ScoreboardOptions.ColorAdd(cCPeriodTime, Color.Yellow);
            V2ScoreboardOptions.ColorAdd(cCSelectedElement, Color.Orange);

            // program texts
            V2ScoreboardOptions.TextAdd(cTSelectedThickness, 0.ToString());
            V2ScoreboardOptions.TextAdd(cTTeamNameHome, "Home Team");
            V2ScoreboardOptions.TextAdd(cTTeamNameVisitor, "Visitor Team");
            V2ScoreboardOptions.TextAdd(cTPlayerNameHome, "Home Contender");
            V2ScoreboardOptions.TextAdd(cTPlayerNameVisitor, "Visitor Contender");

            // Match, Period and Weight are registered with their own names as starting text.
            V2ScoreboardOptions.TextAdd(cTMatch, cTMatch);
            V2ScoreboardOptions.TextAdd(cTPeriod, cTPeriod);
            V2ScoreboardOptions.TextAdd(cTWeight, cTWeight);

            // Flags are stored as text and read back with Val. Save-window-state is tested for
            // non-zero, while show-control-screen must be exactly 1.
            V2ScoreboardOptions.TextAdd(cTSaveWindowState, 1.ToString());

            // program pictures
            V2ScoreboardOptions.PictureAdd(cPScoreboard, "");

            // program Show...
            V2ScoreboardOptions.TextAdd(cTShowControlScreen, 1.ToString());
            V2ScoreboardOptions.TextAdd(cTShowHelpAfterSplash, 1.ToString());

            // program times
            V2ScoreboardOptions.TimeAdd(cTPeriodLength1, new TimeSpan(0, 2, 0));
            // Starting lengths are two minutes for periods 1 to 3, one minute for periods 4 and 7,
            // and thirty seconds for periods 5, 6, 8 and 9. The timeout starts at thirty seconds
            // too.
            V2ScoreboardOptions.TimeAdd(cTPeriodLength2, new TimeSpan(0, 2, 0));
            V2ScoreboardOptions.TimeAdd(cTPeriodLength3, new TimeSpan(0, 2, 0));
            V2ScoreboardOptions.TimeAdd(cTPeriodLength4, new TimeSpan(0, 1, 0));
            V2ScoreboardOptions.TimeAdd(cTPeriodLength5, new TimeSpan(0, 0, 30));
            V2ScoreboardOptions.TimeAdd(cTPeriodLength6, new TimeSpan(0, 0, 30));
            V2ScoreboardOptions.TimeAdd(cTPeriodLength7, new TimeSpan(0, 1, 0));
            V2ScoreboardOptions.TimeAdd(cTPeriodLength8, new TimeSpan(0, 0, 30));
            V2ScoreboardOptions.TimeAdd(cTPeriodLength9, new TimeSpan(0, 0, 30));
            V2ScoreboardOptions.TimeAdd(cTTimeOutLength, new TimeSpan(0, 0, 30));

            // program clock direction
            V2ScoreboardOptions.ClockDirectionAdd(cDPeriodDirection,
                GALRARIX.Timing.TimeKeeper.CountDirectionEnum.Down);

            // program digit types
            V2ScoreboardOptions.DigitTypeAdd(cDDigitType,
                GALRARIX.LED.LEDTypeEnum.Segments);

            // load the options values from the registry
            V2ScoreboardOptions.LoadFromRegistry(cProgramName);

            // returns the options
            return V2ScoreboardOptions;
        }

        /// <summary>
        /// Marks keys the v2 OptionStore refuses. This list belongs to the v2 store only, and
        /// InsertKey separately asks each v3 option whether a key is disallowed.
        /// </summary>
        private static void DisallowedKeys(GALRARIX.Options.OptionStore SBOptionStore)
        {
            SBOptionStore.KeyDisallow(Keys.Escape);
            SBOptionStore.KeyDisallow(Keys.F1);
            SBOptionStore.KeyDisallow(Keys.F2);
            SBOptionStore.KeyDisallow(Keys.F10);
            SBOptionStore.KeyDisallow(Keys.F11);
            SBOptionStore.KeyDisallow(Keys.Capital);
            SBOptionStore.KeyDisallow(Keys.Tab);
            SBOptionStore.KeyDisallow(Keys.Menu);
            // these keys are also disallowed program Keys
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

        #endregion

        #region "V3 Options"

        /// <summary>
        /// Assigns a key while keeping keys unique. A key the v3 option disallows becomes
        /// Keys.None, the option returned by GetKeyOptionUsingKeyExcludingSelf is cleared, and only
        /// then is this option set. For example, if that lookup returns KeyNewMatch holding M when
        /// M goes into KeyTimeout1, KeyNewMatch drops to None and KeyTimeout1 gets M.
        /// </summary>
        private static void InsertKey(GALRARIX.OptionsModular.KeyOption TheKeyOption, Keys NewKey)
        {
            // is the key disallowed?
            if (TheKeyOption.IsKeyDisallowed(NewKey)) {
                NewKey = Keys.None;
            }

            // if the key is already being used then null the other key with the same value
            var TheOtherKeyOption = TheKeyOption.GetKeyOptionUsingKeyExcludingSelf(NewKey);
            if (TheOtherKeyOption != null) {
                TheOtherKeyOption.Value = Keys.None;
            }

            // set the keyoption value
            TheKeyOption.Value = NewKey;
        }
        #endregion

        #region "V3 Screen"

        /// <summary>
        /// Builds the replacement list with the scoreboard screen first and the control screen
        /// second, then passes it to V3Scoreboard.ReplaceProfileScreens. HaveScreenEnabled goes by
        /// ref to both builds, so afterwards it tells whether either screen went in enabled.
        /// </summary>
        private static void InsertV2ScoreboardScreens(GALRARIX.Options.OptionStore V2ScoreboardOptions, WrestlingScoreboardStandard V3Scoreboard, IWin32Window owner)
        {
            // create replace screens
            var ReplaceProfileScreens = new GALRARIX.NetworkScoreboard.ReplaceProfileScreenList();

            // show to the user the scoreboard screen
            bool HaveScreenEnabled = false;

            // save size and position
            bool MatchState = (Conversion.Val(V2ScoreboardOptions.get_Text(cTSaveWindowState)) != 0d);

            // add normal scoreboard screen
            var ScoreboardScreen = InsertV2ScoreboardNormalScreen("Scoreboard", "display-landscape", true, MatchState, ReplaceProfileScreens, ref HaveScreenEnabled);

            // add normal control screen
            bool ControlEnabled = false;
            // The control screen is enabled only when the v2 flag is exactly 1 and either the
            // control screen is already enabled or the registration check returns Enable.
            // Short-circuiting means RegistrationFeatureEnable runs only when the flag is 1 and
            // the control screen isn't already enabled.
            if ((Conversion.Val(V2ScoreboardOptions.get_Text(cTShowControlScreen)) == 1d) && (V3Scoreboard.IsControlScreenEnabled() || (V3Scoreboard.RegistrationFeatureEnable(WrestlingScoreboardStandard.LicensedFeatureTypeEnum.ControlScreen, owner) == GALRARIX.Registration.RegMain.FeatureStateReturn.Enable))) {
                ControlEnabled = true;
            }

            InsertV2ScoreboardNormalScreen("Control", "control", ControlEnabled, MatchState, ReplaceProfileScreens, ref HaveScreenEnabled);

            // make sure at least the scoreboard screen is enabled
            if (HaveScreenEnabled == false) {
                // Fallback so that at least the scoreboard screen goes in enabled.
                ScoreboardScreen.Enabled = true;
            }

            // replace the screens
            V3Scoreboard.ReplaceProfileScreens(ReplaceProfileScreens);
        }

        /// <summary>
        /// Creates one interactive screen entry, adds it to the list and sets HaveScreenEnabled
        /// when the entry is enabled. The flag is only ever set to true here, so it accumulates
        /// across calls.
        /// </summary>
        private static GALRARIX.NetworkScoreboard.ReplaceProfileScreen InsertV2ScoreboardNormalScreen(string WindowName, string ScreenTypeId, bool ScreenEnabled, bool SaveSizeAndPosition, GALRARIX.NetworkScoreboard.ReplaceProfileScreenList ReplaceProfileScreens, ref bool HaveScreenEnabled)
        {
   
            // Stays null unless size and position are restored. In that case the saved state for
            // this window name under cProgramName is looked up.
            GALRARIX.Common.WindowStateOption WindowState = null;


            // create the replace screen
            var ReplaceProfileScreen = new GALRARIX.NetworkScoreboard.ReplaceProfileScreen();

            // save size and position
            if (SaveSizeAndPosition) {
                // get the window state
                WindowState = GALRARIX.Common.WindowState.GetWindowStateNormalForm(cProgramName, WindowName);
            }

            // update the replace screen
            var withBlock = ReplaceProfileScreen;
            withBlock.Enabled = ScreenEnabled;
            withBlock.ScreenTypeId = ScreenTypeId;
            withBlock.FormStateMode = GALRARIX.Scoreboard.FormState.FormStateModeEnum.Interactive;

            // Maximized, full-screen and bounds are set only when a saved state was found. The
            // rectangle is built as left, top, width, height.
            if (WindowState != null) {
                withBlock.IsMaximized = WindowState.Maximized.Value;
                withBlock.IsFullScreen = WindowState.FullScreen.Value;
                withBlock.CurrentBounds = new System.Drawing.Rectangle(WindowState.WindowLeft.Value, WindowState.WindowTop.Value, WindowState.WindowWidth.Value,
                                                   WindowState.WindowHeight.Value);
            }

            // add the screen
            ReplaceProfileScreens.Add(ReplaceProfileScreen);

            // check to see if the screen is enabled
            if (ReplaceProfileScreen.Enabled) {
                HaveScreenEnabled = true;
            }

            // return the replace screen
            return ReplaceProfileScreen;
        }
        #endregion

        #endregion

        #endregion
    }
}
