/*
 * Builds the scoreboard in Launch, in the order the later steps need. First come the program
 * codes, then the options and interactive options loaded from storage, then services and
 * registration. Next are the score, clock and name values, with formatters publishing them into
 * ScoreboardItems, followed by the derived flags, state saving, timers and web remote commands.
 * Finally the options are applied once and the period is reset before the intro shows.
 * PostIntroLaunch holds the later steps: the registration check, a one-time import of
 * previous-version options, saved state in standalone mode, the timers and the screens.
 * NoticeMissingFiles runs on each OptionsChanged to log absent files, and NewPlaySound keeps each
 * sound player on its option's file.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.DataOutput;
using GALRARIX.HttpRemote2;
using GALRARIX.NetworkScoreboard;
using GALRARIX.NetworkScoreboardComponents;
using GALRARIX.NumberComponents;
using GALRARIX.OptionsModular;
using GALRARIX.OptionsModular.OptionStorageRegistry;
using GALRARIX.OptionsModularUI;
using GALRARIX.Registration;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.ScoreboardStateSave;
using GALRARIX.StringComponents;
using GALRARIX.TimeComponents;
using NoticeLog;
using ScoreboardIntro = GALRARIX.ScoreboardIntro;

namespace Wrestling_Scoreboard_Standard
{
    /// <summary>
    /// The start-up: the scoreboard's options, values and services are created in Launch, in the
    /// order their handlers need them, and the screens open once the intro has closed.
    /// </summary>
    public partial class WrestlingScoreboardStandard
    {
        /// <summary>
        /// Each formatter turns one value into text and is registered in ScoreboardItems under a
        /// name such as "Period"; the two clock formatters also feed the main clock selector.
        /// </summary>
        private ClockFormatter m_oPeriodTimeFormatter;
        private ClockFormatter m_oTimeoutTimeFormatter;
        private NumberFormatter m_oTeam1PlayerScoreFormatter;
        private NumberFormatter m_oTeam2PlayerScoreFormatter;
        private NumberFormatter m_oTeam1TeamScoreFormatter;
        private NumberFormatter m_oTeam2TeamScoreFormatter;
        private NumberFormatter m_oMatchNumberFormatter;
        private NumberFormatter m_oWeightFormatter;
        private NumberFormatter m_oPeriodFormatter;
        /// <summary>
        /// Holds the paths already noted; HashSet.Add returns false for a repeat, which is what
        /// stops NoticeMissingFiles from logging the same path twice.
        /// </summary>
        private HashSet<string> m_oMissingFilesNoticed = new HashSet<string>();

        /// <summary>The clocks advance every 50 ms, as v2 refreshed its display.</summary>
        private const int CLOCK_TIMER_INTERVAL = 50;
        /// <summary>
        /// State is saved every 5000 ms, that is five seconds, once PostIntroLaunch starts this
        /// timer.
        /// </summary>
        private const int SAVE_STATE_TIMER_INTERVAL = 5000;
        /// <summary>The trial notice comes back every four minutes, as in v2.</summary>
        private const int REGISTRATION_DURING_RUN_TIMER_INTERVAL = 240000;

        /// <summary>
        /// Each block uses only what earlier blocks made: options before services, values before
        /// formatters and flags, flags before the web remote commands that take them as guards, and
        /// everything before the options are first applied. Moving a block earlier can hand a
        /// constructor a null field.
        /// </summary>
        protected override void Launch()
        {
            // Program codes. Each level has its own code and a site licence code covering it, and
            // the same again for the copies that do not show the site text.
            PROGRAM_CODE_PRIMARY = 1030;
            PROGRAM_CODE_LEVEL_1 = 1031;
            PROGRAM_CODE_LEVEL_2 = 1032;
            PROGRAM_CODE_LEVEL_3 = 1033;
            PROGRAM_CODE_LEVEL_4 = 1034;
            PROGRAM_CODE_LEVEL_1_WITHOUT_NORRIREX = 1035;
            PROGRAM_CODE_LEVEL_2_WITHOUT_NORRIREX = 1036;
            PROGRAM_CODE_LEVEL_3_WITHOUT_NORRIREX = 1037;
            PROGRAM_CODE_LEVEL_4_WITHOUT_NORRIREX = 1038;
            PROGRAM_CODE_SITE_LICENSE_LEVEL_1 = 1051;
            PROGRAM_CODE_SITE_LICENSE_LEVEL_2 = 1052;
            PROGRAM_CODE_SITE_LICENSE_LEVEL_3 = 1053;
            PROGRAM_CODE_SITE_LICENSE_LEVEL_4 = 1054;
            PROGRAM_CODE_SITE_LICENSE_LEVEL_1_WITHOUT_NORRIREX = 1055;
            PROGRAM_CODE_SITE_LICENSE_LEVEL_2_WITHOUT_NORRIREX = 1056;
            PROGRAM_CODE_SITE_LICENSE_LEVEL_3_WITHOUT_NORRIREX = 1057;
            PROGRAM_CODE_SITE_LICENSE_LEVEL_4_WITHOUT_NORRIREX = 1058;
            // The eight WITHOUT_NORRIREX codes, level and site licence alike, gathered into one
            // array.
            m_oProgramCodesWithoutNorriRex = new long[] { PROGRAM_CODE_LEVEL_1_WITHOUT_NORRIREX, PROGRAM_CODE_LEVEL_2_WITHOUT_NORRIREX,
                PROGRAM_CODE_LEVEL_3_WITHOUT_NORRIREX, PROGRAM_CODE_LEVEL_4_WITHOUT_NORRIREX,
                PROGRAM_CODE_SITE_LICENSE_LEVEL_1_WITHOUT_NORRIREX, PROGRAM_CODE_SITE_LICENSE_LEVEL_2_WITHOUT_NORRIREX,
                PROGRAM_CODE_SITE_LICENSE_LEVEL_3_WITHOUT_NORRIREX, PROGRAM_CODE_SITE_LICENSE_LEVEL_4_WITHOUT_NORRIREX };

            // Options, which everything below reads.
            m_oOptions = new ScoreboardOptions();
            // Load runs right after the storage is made and before any service reads m_oOptions,
            // such as the notice logger given m_oOptions.NoticeLogger just below.
            m_oOptionsStorage = new ParentKeyKeyPathOptions(ProfileRegistryParentKey, OptionsRegistryKeyPath, m_oOptions);
            m_oOptionsStorage.Load();
            // A second options object stored under its own key path. Launch reads its
            // WebRemoteOptions, PostIntroLaunch reads and sets FirstRunCompleted, and ImportTeam
            // adds to its ImportedFiles.
            m_oInteractiveOptions = new InteractiveOptions();
            m_oInteractiveOptionsStorage = new ParentKeyKeyPathOptions(ProfileRegistryParentKey, InteractiveOptionsRegistryKeyPath, m_oInteractiveOptions);
            m_oInteractiveOptionsStorage.Load();

            // Services that need no scoreboard value.
            m_oNoticeLogger = new NoticeLogger { Options = m_oOptions.NoticeLogger };
            // The notice logger made just above is ready before anything below can fail, so the
            // web remote's start error further down can be logged.
            m_oActionSender = new NetworkActionSender(this);
            m_oHelp = new HelpFile(My.Resources.Resources.Scoreboard_Icon, ProgramName, Path.Combine(Application.StartupPath, "Wrestling Scoreboard Standard.rtf"));
            m_oOptionsUpgradePrompt = new OptionsUpgradePrompt(ProgramName, new OptionsUpgraderWrestlingStandardV2());
            m_oRegistrationMain = new RegMain(ProgramName);
            m_oRegistrationMain.Icon = My.Resources.Resources.Scoreboard_Icon;
            // Each site licence code is added with a number from 1 to 4 and the level code that
            // shares its number and suffix; for example, 1055 is added with 1 and 1035.
            m_oRegistrationMain.AddLowerProgramCode(PROGRAM_CODE_PRIMARY);
            m_oRegistrationMain.AddSiteLicenseProgramCode(PROGRAM_CODE_SITE_LICENSE_LEVEL_1, 1, PROGRAM_CODE_LEVEL_1);
            m_oRegistrationMain.AddSiteLicenseProgramCode(PROGRAM_CODE_SITE_LICENSE_LEVEL_2, 2, PROGRAM_CODE_LEVEL_2);
            m_oRegistrationMain.AddSiteLicenseProgramCode(PROGRAM_CODE_SITE_LICENSE_LEVEL_3, 3, PROGRAM_CODE_LEVEL_3);
            m_oRegistrationMain.AddSiteLicenseProgramCode(PROGRAM_CODE_SITE_LICENSE_LEVEL_4, 4, PROGRAM_CODE_LEVEL_4);
            m_oRegistrationMain.AddSiteLicenseProgramCode(PROGRAM_CODE_SITE_LICENSE_LEVEL_1_WITHOUT_NORRIREX, 1, PROGRAM_CODE_LEVEL_1_WITHOUT_NORRIREX);
            m_oRegistrationMain.AddSiteLicenseProgramCode(PROGRAM_CODE_SITE_LICENSE_LEVEL_2_WITHOUT_NORRIREX, 2, PROGRAM_CODE_LEVEL_2_WITHOUT_NORRIREX);
            m_oRegistrationMain.AddSiteLicenseProgramCode(PROGRAM_CODE_SITE_LICENSE_LEVEL_3_WITHOUT_NORRIREX, 3, PROGRAM_CODE_LEVEL_3_WITHOUT_NORRIREX);
            m_oRegistrationMain.AddSiteLicenseProgramCode(PROGRAM_CODE_SITE_LICENSE_LEVEL_4_WITHOUT_NORRIREX, 4, PROGRAM_CODE_LEVEL_4_WITHOUT_NORRIREX);
            m_oRegistrationMain.TrialUnlimited();
            m_oRegistrationMain.HideSerialReg = false;
            m_oRegistrationMain.RegisterNowURL = "http://" + WEBSITE_URL + "/register";
            // The score banner has no licence check: its screen is not offered.
            m_oLicensedFeatures = new List<LicensedFeature>
            {
                new LicensedFeature(LicensedFeatureTypeEnum.ControlScreen, "Control Screen", "Use the display screens only", PROGRAM_CODE_LEVEL_1, IsControlScreenFeatureEnabled, DisableControlScreenFeature),
                new LicensedFeature(LicensedFeatureTypeEnum.TopLeftRightPictures, "Top left and right pictures", "Remove the top pictures", PROGRAM_CODE_LEVEL_2, IsTopLeftRightPicturesFeatureEnabled, DisableTopLeftRightPicturesFeature),
                new LicensedFeature(LicensedFeatureTypeEnum.PositionScreensUsingCoordinates, "Position screens using coordinates", "Position the screens by hand", PROGRAM_CODE_LEVEL_2, IsPositionScreensUsingCoordinatesFeatureEnabled, DisablePositionScreensUsingCoordinatesFeature),
                new LicensedFeature(LicensedFeatureTypeEnum.WebRemote, "Web Remote", "Stop the web remote", PROGRAM_CODE_LEVEL_3, IsWebRemoteFeatureEnabled, DisableWebRemoteFeature),
                new LicensedFeature(LicensedFeatureTypeEnum.Videos, "Videos", "Turn videos off", PROGRAM_CODE_LEVEL_3, IsVideosFeatureEnabled, DisableVideosFeature),
                new LicensedFeature(LicensedFeatureTypeEnum.DataOutput, "Data Output", "Turn data output off", PROGRAM_CODE_LEVEL_4, IsDataOutputFeatureEnabled, DisableDataOutputFeature)
            };

            // Scoreboard values. Their handlers reach each other, so all exist before any changes.
            m_oPeriodTime = new Clock();
            m_oTimeoutTime = new Clock();
            // Published under the name "TimeOfDay". With the invariant culture, h:mm shows 15:07
            // as "3:07": a 12-hour hour without a leading zero and no AM or PM.
            m_oTimeOfDay = new TimeOfDay("h:mm", ScoreboardItems, "TimeOfDay");
            m_oTimeoutType = new EnumValueGeneric<TimeoutTypeEnum>(TimeoutTypeEnum.None);
            // The current and previous main clock sources both start at PeriodTime.
            m_oMainClockSource = new EnumValueGeneric<MainClockSourceEnum>(MainClockSourceEnum.PeriodTime);
            m_oMainClockPreviousSource = new EnumValueGeneric<MainClockSourceEnum>(MainClockSourceEnum.PeriodTime);
            m_oTeam1PlayerScore = new NumberContainer(0, 99, 0);
            m_oTeam2PlayerScore = new NumberContainer(0, 99, 0);
            m_oTeam1TeamScore = new NumberContainer(0, 199, 0);
            m_oTeam2TeamScore = new NumberContainer(0, 199, 0);
            // An empty match number or weight stays distinct from 0.
            m_oMatchNumber = new NumberContainer(0, 9999);
            m_oMatchNumber.ClearValue();
            m_oWeight = new NumberContainer(0, 999);
            m_oWeight.ClearValue();
            m_oPeriod = new NumberContainer(1, 9, 1);
            m_oTeam1Name = new StringValue();
            m_oTeam2Name = new StringValue();
            m_oTeam1WrestlerName = new StringValue();
            m_oTeam2WrestlerName = new StringValue();
            m_oCreatedBy = new StringValue();
            // These item names match the keys given to m_oScoreboardStateSaver below, but the two
            // are registered separately, so renaming one does not rename the other.
            m_oPeriodTimeFormatter = new ClockFormatter(new TimeFormatterMinutesSecondsDecimals(2, 1), m_oPeriodTime, ScoreboardItems, "PeriodTime");
            m_oTimeoutTimeFormatter = new ClockFormatter(new TimeFormatterMinutesSecondsDecimals(2, 1), m_oTimeoutTime, ScoreboardItems, "TimeoutTime");
            m_oTeam1PlayerScoreFormatter = new NumberFormatter("0", m_oTeam1PlayerScore, ScoreboardItems, "Team1PlayerScore");
            m_oTeam2PlayerScoreFormatter = new NumberFormatter("0", m_oTeam2PlayerScore, ScoreboardItems, "Team2PlayerScore");
            m_oTeam1TeamScoreFormatter = new NumberFormatter("0", m_oTeam1TeamScore, ScoreboardItems, "Team1TeamScore");
            m_oTeam2TeamScoreFormatter = new NumberFormatter("0", m_oTeam2TeamScore, ScoreboardItems, "Team2TeamScore");
            m_oMatchNumberFormatter = new NumberFormatter("0", m_oMatchNumber, ScoreboardItems, "MatchNumber");
            m_oWeightFormatter = new NumberFormatter("0", m_oWeight, ScoreboardItems, "Weight");
            m_oPeriodFormatter = new NumberFormatter("0", m_oPeriod, ScoreboardItems, "Period");
            // Holds the main clock's text; ApplyMainClockSourceOption is the callback the selector
            // below is built with.
            m_oMainClockFormatted = new StringPassthrough();
            m_oMainClockSourceSelector = new SourceSelector<MainClockSourceEnum, MainClockSourceOption>(ApplyMainClockSourceOption);
            // Three sources, one for each MainClockSourceEnum value used here, and each is a
            // read-only view of a formatter.
            m_oMainClockSourceSelector.CreateSource(MainClockSourceEnum.PeriodTime, new MainClockSourceOption(m_oPeriodTimeFormatter.AsReadOnly()));
            m_oMainClockSourceSelector.CreateSource(MainClockSourceEnum.Timeout, new MainClockSourceOption(m_oTimeoutTimeFormatter.AsReadOnly()));
            m_oMainClockSourceSelector.CreateSource(MainClockSourceEnum.TimeOfDay, new MainClockSourceOption(m_oTimeOfDay.AsReadOnly()));
            // Set only after all three sources exist; from then on the selector follows
            // m_oMainClockSource, which starts at PeriodTime.
            m_oMainClockSourceSelector.CurrentSourceSource = m_oMainClockSource;

            // Media and output.
            m_oVideoPlayer = new VideoPlayer();
            // Each player is bound to its option through NewPlaySound, so changing the file in the
            // options changes what plays.
            m_oSoundBuzzer = NewPlaySound(m_oOptions.SoundBuzzer);
            m_oSoundEndOfPeriod = NewPlaySound(m_oOptions.SoundEndOfPeriod);
            m_oSoundEndOfTimeout = NewPlaySound(m_oOptions.SoundEndOfTimeout);
            // Reads the same ScoreboardItems container that the formatters above fill.
            m_oDataOutput = new DataOutput(ScoreboardItems);

            // The flags derived from the values above; nothing computes them until Update.
            m_oCanStartStopMainClock = new DependentSingleValueGeneric<bool>();
            m_oCanStartMainClock = new DependentSingleValueGeneric<bool>();
            m_oCanStopMainClock = new DependentSingleValueGeneric<bool>();
            m_oCanSetMainClock = new DependentSingleValueGeneric<bool>();
            m_oCanResetMainClock = new DependentSingleValueGeneric<bool>();
            m_oCanToggleTimeOfDay = new DependentSingleValueGeneric<bool>();
            m_oCanShowScoreboard = new DependentSingleValueGeneric<bool>();
            // Each flag is updated once here, before the web remote commands below take
            // CanResetMainClock, CanToggleTimeOfDay and CanShowScoreboard as guards.
            foreach (DependentSingleValueGeneric<bool> Flag in new[] { m_oCanStartStopMainClock, m_oCanStartMainClock, m_oCanStopMainClock,
                m_oCanSetMainClock, m_oCanResetMainClock, m_oCanToggleTimeOfDay, m_oCanShowScoreboard })
            {
                Flag.Update();
            }

            // State saving: the values that make up the match in progress.
            m_oScoreboardStateSaver = new ScoreboardStateSaver();
            // Twelve entries in all: two clocks, seven numbers and three enums, each stored under
            // the string given with it.
            m_oScoreboardStateSaver.AddClock("PeriodTime", m_oPeriodTime);
            m_oScoreboardStateSaver.AddClock("TimeoutTime", m_oTimeoutTime);
            m_oScoreboardStateSaver.AddNumber("Team1PlayerScore", m_oTeam1PlayerScore);
            m_oScoreboardStateSaver.AddNumber("Team2PlayerScore", m_oTeam2PlayerScore);
            m_oScoreboardStateSaver.AddNumber("Team1TeamScore", m_oTeam1TeamScore);
            m_oScoreboardStateSaver.AddNumber("Team2TeamScore", m_oTeam2TeamScore);
            m_oScoreboardStateSaver.AddNumber("MatchNumber", m_oMatchNumber);
            m_oScoreboardStateSaver.AddNumber("Weight", m_oWeight);
            m_oScoreboardStateSaver.AddNumber("Period", m_oPeriod);
            m_oScoreboardStateSaver.AddEnum("MainClockSource", m_oMainClockSource);
            m_oScoreboardStateSaver.AddEnum("MainClockPreviousSource", m_oMainClockPreviousSource);
            m_oScoreboardStateSaver.AddEnum("TimeoutType", m_oTimeoutType);
            // State goes to a State subkey under the program's key path, apart from both options
            // stores.
            m_oScoreboardStateStorage = new ParentKeyKeyPath(ProfileRegistryParentKey, ProgramRegistryKeyPath + @"\State");
            // Made here but started only in PostIntroLaunch, only in standalone mode, and only
            // after StateLoad.
            m_oSaveStateTimer = new NetworkTimer(SAVE_STATE_TIMER_INTERVAL);

            // Timers, started once the screens open.
            m_oClockTimer = new NetworkTimer(CLOCK_TIMER_INTERVAL);
            // This timer and the clock timer above are both started in PostIntroLaunch, after the
            // registration check.
            m_oRegistrationDuringRunTimer = new NetworkTimer(REGISTRATION_DURING_RUN_TIMER_INTERVAL);

            // Web remote. It exists before any registration notice can open, since the notice
            // stops it processing messages.
            m_oWebRemoteServer = new HttpRemoteServer(My.Resources.Resources.index);
            // Both token contents are added to the server before any command receiver is made.
            m_oContentTokenHandler = new ContentTokenHandler();
            m_oWebRemoteServer.AddTokenContent(m_oContentTokenHandler);
            m_oWebRemoteServer.AddTokenContent(m_oVideoPlayerTokenContent);
            m_oPeriodTimeWebRemote = new CommandReceiverTime(m_oWebRemoteServer, "period-time", PeriodTimeController);
            // The reset command is guarded by CanResetMainClock, the same flag
            // PeriodTimeResetWithConfirmation checks; the force command below has no guard, since
            // the force reset follows a period change.
            m_oPeriodTimeResetWebRemote = new CommandReceiverActionExecute(m_oWebRemoteServer, "period-time-reset", PeriodTimeReset, CanResetMainClock);
            m_oPeriodTimeResetForceWebRemote = new CommandReceiverActionExecute(m_oWebRemoteServer, "period-time-reset-force", PeriodTimeResetForce);
            // Each receiver registers on the server under the given name and routes it to a
            // scoreboard method or controller.
            m_oTimeout1ToggleWebRemote = new CommandReceiverActionExecute(m_oWebRemoteServer, "timeout-1-toggle", Timeout1Toggle);
            m_oTimeout2ToggleWebRemote = new CommandReceiverActionExecute(m_oWebRemoteServer, "timeout-2-toggle", Timeout2Toggle);
            m_oToggleTimeOfDayWebRemote = new CommandReceiverActionExecute(m_oWebRemoteServer, "toggle-time-of-day", ToggleTimeOfDay, CanToggleTimeOfDay);
            m_oBuzzerToggleWebRemote = new CommandReceiverActionExecute(m_oWebRemoteServer, "buzzer-toggle", BuzzerToggle);
            m_oNewMatchWebRemote = new CommandReceiverActionExecute(m_oWebRemoteServer, "new-match", NewMatch);
            m_oShowScoreboardWebRemote = new CommandReceiverActionExecute(m_oWebRemoteServer, "show-scoreboard", ShowScoreboard, CanShowScoreboard);
            m_oTeam1PlayerScoreWebRemote = new CommandReceiverNumber(m_oWebRemoteServer, "team-1-player-score", Team1PlayerScoreController);
            m_oTeam2PlayerScoreWebRemote = new CommandReceiverNumber(m_oWebRemoteServer, "team-2-player-score", Team2PlayerScoreController);
            m_oTeam1TeamScoreWebRemote = new CommandReceiverNumber(m_oWebRemoteServer, "team-1-team-score", Team1TeamScoreController);
            m_oTeam2TeamScoreWebRemote = new CommandReceiverNumber(m_oWebRemoteServer, "team-2-team-score", Team2TeamScoreController);
            m_oMatchNumberWebRemote = new CommandReceiverNumber(m_oWebRemoteServer, "match-number", MatchNumberController);
            m_oWeightWebRemote = new CommandReceiverNumber(m_oWebRemoteServer, "weight", WeightController);
            // The remote's period changes go through a backend controller, which reports whether
            // the period changed so that the page can ask about the period time.
            m_oPeriodControllerWebRemote = new PeriodControllerBackend(PeriodController);
            m_oPeriodWebRemote = new CommandReceiverNumber(m_oWebRemoteServer, "period", m_oPeriodControllerWebRemote);
            m_oVideoPlayerWebRemote = new CommandReceiverVideoPlayer(m_oWebRemoteServer, "videos", VideoPlayerController);
            // The manager takes its settings from the interactive options' WebRemoteOptions, not
            // from m_oOptions.
            m_oWebRemoteServerManager = new HttpRemoteServerManager(m_oWebRemoteServer, m_oInteractiveOptions.WebRemoteOptions);
            // A remote that cannot listen (its port taken) is noted; the scoreboard starts without it.
            try
            {
                // The catch takes any exception type, not only a taken port, and the message goes
                // to the notice logger made near the top of Launch.
                m_oWebRemoteServerManager.MakeServerUseOptions();
            }
            catch (Exception ex)
            {
                m_oNoticeLogger.Add("The web remote could not start: " + ex.Message);
            }

            // Each options apply notes the files they name that are not there (pictures, sounds, videos).
            OptionsChanged += sender => NoticeMissingFiles();
            // Everything above exists: the options are applied once, and the period clock starts
            // from the first period's length (or zero when it counts up) until a saved state loads.
            ScoreboardOptionsChanged();
            PeriodTimeReset();

            // The intro is given the ShowIntroScreenAtStartup option and LaunchAfterIntro as the
            // step to run when it is done.
            m_oScoreboardIntro = new ScoreboardIntro.ScoreboardIntro(ProgramName, GetImageIcon(), m_oOptions.ShowIntroScreenAtStartup, LaunchAfterIntro);
            m_oScoreboardIntro.Show();
        }

        /// <summary>
        /// The launch after the intro: the registration check, the first-run import of the previous
        /// version's options, the saved state, the timers and the screens.
        /// </summary>
        private bool PostIntroLaunch()
        {
            // Registration is checked with the Startup reason before the first-run import and
            // before any screen opens.
            CheckRegistrationDuringRun(DuringRunReasonEnum.Startup);
            UpdateCreatedBy();
            ShowOptionsInfo ImportInfo = new ShowOptionsInfo();
            // Runs only on the first run. FirstRunCompleted is set and saved whether or not an
            // import happened, so the upgrade prompt is offered at most once per profile.
            if (!m_oInteractiveOptions.FirstRunCompleted.Value)
            {
                // There is no upgrader when nothing can be upgraded or when PromptToUpgradeOptions
                // returns null, and either case skips the import.
                IOptionsUpgrader Upgrader = CanUpgradeOptionsFromPreviousVersion() ? PromptToUpgradeOptions(OptionsUpgradePrompt.UpgradeModeEnum.FirstRun, null) : null;
                if (Upgrader != null)
                {
                    // The previous options are inserted into m_oOptions with no owner window.
                    Upgrader.InsertPreviousVersionOptions(m_oOptions, this, null);
                    SaveAndApplyOptions();
                    // The clock starts from the imported first period's length.
                    PeriodTimeReset();
                    // Asks for the options to be shown with both import messages, naming the
                    // program the options came from.
                    ImportInfo = new ShowOptionsInfo { NeedToShowOptions = true, ShowImportCompletedMessageProgramName = Upgrader.PreviousVersionProgramName, ShowImportReviewMessage = true };
                }

                m_oInteractiveOptions.FirstRunCompleted.Value = true;
                m_oInteractiveOptionsStorage.Save();
            }

            // Saved state is loaded and saved only in standalone mode; in any other mode the save
            // timer is not started here.
            if (LaunchMode == LaunchModeEnum.Standalone)
            {
                StateLoad();
                m_LoadedState = true;
                m_oSaveStateTimer.Start();
            }

            m_oClockTimer.Start();
            m_oRegistrationDuringRunTimer.Start();
            // The screens open before ShowOptions runs. Without an import, ImportInfo is the
            // default object, whose NeedToShowOptions is false.
            OpenProfileScreens();
            // After an import the options are shown, so the imported values can be reviewed.
            ShowOptions(null, ImportInfo);
            // Reaching this point always yields true.
            m_Launched = true;
            return m_Launched;
        }

        /// <summary>
        /// Returns the logo image, not the icon used by the help file and the registration window.
        /// </summary>
        public override Image GetImageIcon()
        {
            return My.Resources.Resources.Scoreboard_Logo;
        }

        /// <summary>Notes each missing file once per run.</summary>
        private void NoticeMissingFiles()
        {
            // For example, a SoundEndOfTimeout path to an absent Horn.wav is logged on the first
            // apply and skipped on every later apply.
            foreach (FileOption TheFile in FileOption.GetFilesFromOptionsStructure(m_oOptions))
            {
                // Add is tested last, so a path is marked as noticed only when it is non-empty and
                // missing; a file that exists now can still be reported if it disappears later.
                if (TheFile.Value != "" && !File.Exists(TheFile.Value) && m_oMissingFilesNoticed.Add(TheFile.Value))
                    m_oNoticeLogger.Add("File not found: " + TheFile.Value);
            }
        }

        /// <summary>A sound that follows its option's file.</summary>
        private static PlaySound NewPlaySound(SoundOption TheOption)
        {
            // The player starts on the option's current file, and the handler moves SoundLocation
            // to each new value. Because the lambda captures Result, the option keeps a reference
            // to the player.
            PlaySound Result = new PlaySound { SoundLocation = TheOption.Value };
            TheOption.ValueChanged += (sender, NewValue) => Result.SoundLocation = NewValue;
            return Result;
        }
    }
}
