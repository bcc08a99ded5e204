/*
 * Gathers every scoreboard setting as option objects under BaseOptionObject and gives each one its
 * default in the constructor. Key options are made through Key, which ties each of them to the
 * single KeyOptionGroup. Period and timeout lengths are made through Time, which turns whole
 * seconds into a TimeSpan. TeamOptions groups one team's name and logo the same way and is nested
 * twice, as Team1 and Team2. Launch builds one instance, hands it to ParentKeyKeyPathOptions and
 * calls Load before any service reads an option, and UIHelper reads and writes a single
 * TeamOptions when a team is exported or imported.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.LED;
using GALRARIX.OptionsModular;
using GALRARIX.Timing;

namespace Wrestling_Scoreboard_Standard
{
    /// <summary>
    /// The program's options. Every option is created in the constructor, so none starts null;
    /// the defaults are those of v2 where v2 had the option.
    /// </summary>
    internal class ScoreboardOptions : BaseOptionObject
    {
        /// <summary>The key options share it, so no two of them take one key.</summary>
        private readonly KeyOptionGroup m_oKeys = new KeyOptionGroup();

        /// <summary>
        /// Twenty-nine key options, each assigned in the constructor through Key; a key field added
        /// here and built without m_oKeys would not share the group with the rest.
        /// </summary>
        public KeyOption KeyPeriodClockStart, KeyPeriodClockStop, KeyPeriodClockReset, KeyTimeout1, KeyTimeout2,
            KeyShowGameClockTimeOfDay, KeyPeriodPlus1, KeyPeriodMinus1, KeyClearValue, KeyNewMatch, KeyBuzzerSound,
            KeyShowScoreboard, KeyShowCorrectionScreen,
            KeyTeam1PlayerScorePlus1, KeyTeam1PlayerScorePlus2, KeyTeam1PlayerScorePlus3, KeyTeam1PlayerScoreMinus1,
            KeyTeam2PlayerScorePlus1, KeyTeam2PlayerScorePlus2, KeyTeam2PlayerScorePlus3, KeyTeam2PlayerScoreMinus1,
            KeyTeam1TeamScorePlus1, KeyTeam1TeamScoreMinus1, KeyTeam2TeamScorePlus1, KeyTeam2TeamScoreMinus1,
            KeyMatchNumberPlus1, KeyMatchNumberMinus1, KeyWeightPlus1, KeyWeightMinus1;
        /// <summary>
        /// Nine period lengths followed by the two timeout lengths, all TimeSpans built by Time.
        /// </summary>
        public TimeOption TimePeriodLength1, TimePeriodLength2, TimePeriodLength3, TimePeriodLength4, TimePeriodLength5,
            TimePeriodLength6, TimePeriodLength7, TimePeriodLength8, TimePeriodLength9, TimeTimeout1, TimeTimeout2;
        public ClockDirectionOption PeriodClockDirection;
        public DigitTypeOption DigitType;
        /// <summary>
        /// Each is passed whole to UIHelper's ExportTeam and ImportTeam, which read and set its
        /// Name and Logo.
        /// </summary>
        public TeamOptions Team1, Team2;
        public StringOption TextTeam1Player, TextTeam2Player, TextPeriod, TextPeriodTime, TextMatchNumber, TextWeight;
        /// <summary>
        /// ConfirmPeriodTimeReset is read by both period reset prompts in UIHelper, and
        /// ShowIntroScreenAtStartup is handed to the intro in Launch.
        /// </summary>
        public BooleanOption UseTeamScores, VideosEnabled, ConfirmPeriodTimeReset, ConfirmCloseScoreboard,
            SelectedElementDisplayScreenEnabled, ShowIntroScreenAtStartup;
        /// <summary>
        /// Thickness for the selected element display, paired with
        /// SelectedElementDisplayScreenEnabled and SelectedElementDisplayScreenColor.
        /// </summary>
        public IntegerOption SelectedElementDisplayScreenThickness;
        public ColorOption ColorBackground, ColorNumberBackground, ColorTextAndBorders, ColorPeriodClock, ColorPeriod,
            ColorMatchNumber, ColorWeight, ColorTeam1Score, ColorTeam2Score, ColorTeam1Name, ColorTeam2Name,
            ColorTeam1PlayerName, ColorTeam2PlayerName, SelectedElementDisplayScreenColor;
        public FontOption FontTeam1PlayerName, FontTeam2PlayerName, FontTeam1Name, FontTeam2Name, FontScoreboardTitle,
            FontOtherFieldHeaders;
        public PictureOption PictureScoreboardLogo, PictureTopLeftPicture, PictureTopRightPicture,
            PictureBackgroundPictureDisplayScreen;
        /// <summary>The sounds shipped beside the program, as in v2.</summary>
        public SoundOption SoundBuzzer, SoundEndOfPeriod, SoundEndOfTimeout;
        public KeyDebounceOption KeyDebounce;
        public ContentDisplayOptions TopDisplayContent;
        public GALRARIX.DataOutput.DataOutputOptions DataOutput;
        public NoticeLog.NoticeLoggerOptions NoticeLogger;
        public VideoPlayerOptions VideoPlayer;
        /// <summary>Edited on the options dialog's score banner tabs.</summary>
        public GALRARIX.ScoreBanner.ScoreBannerOptions ScoreBanner;

        /// <summary>
        /// The disallow loop runs before the first Key call, so the four fixed keys are already
        /// barred by the time any key option joins the group.
        /// </summary>
        public ScoreboardOptions()
        {
            // Keys with a fixed action, tested before the configurable ones, can never be used.
            foreach (Keys Fixed in new[] { Keys.Escape, Keys.F1, Keys.F2, Keys.F11 })
                m_oKeys.Disallow(Fixed);
            // The defaults are twenty-nine different keys, and none of them is Escape, F1, F2 or
            // F11, so no two defaults collide inside m_oKeys.
            KeyPeriodClockStart = Key(Keys.S);
            KeyPeriodClockStop = Key(Keys.X);
            KeyPeriodClockReset = Key(Keys.R);
            KeyTimeout1 = Key(Keys.Pause);
            KeyTimeout2 = Key(Keys.T);
            KeyShowGameClockTimeOfDay = Key(Keys.C);
            KeyPeriodPlus1 = Key(Keys.P);
            KeyPeriodMinus1 = Key(Keys.O);
            KeyClearValue = Key(Keys.Delete);
            KeyNewMatch = Key(Keys.M);
            KeyBuzzerSound = Key(Keys.B);
            KeyShowScoreboard = Key(Keys.V);
            KeyShowCorrectionScreen = Key(Keys.E);
            KeyTeam1PlayerScorePlus1 = Key(Keys.Q);
            KeyTeam1PlayerScorePlus2 = Key(Keys.A);
            KeyTeam1PlayerScorePlus3 = Key(Keys.Z);
            KeyTeam1PlayerScoreMinus1 = Key(Keys.F5);
            KeyTeam2PlayerScorePlus1 = Key(Keys.W);
            KeyTeam2PlayerScorePlus2 = Key(Keys.H);
            KeyTeam2PlayerScorePlus3 = Key(Keys.N);
            KeyTeam2PlayerScoreMinus1 = Key(Keys.F6);
            KeyTeam1TeamScorePlus1 = Key(Keys.F);
            KeyTeam1TeamScoreMinus1 = Key(Keys.D);
            KeyTeam2TeamScorePlus1 = Key(Keys.J);
            KeyTeam2TeamScoreMinus1 = Key(Keys.K);
            KeyMatchNumberPlus1 = Key(Keys.U);
            KeyMatchNumberMinus1 = Key(Keys.Y);
            KeyWeightPlus1 = Key(Keys.I);
            KeyWeightMinus1 = Key(Keys.L);
            // Period defaults in seconds are 120 for the first three periods, then 60, 30, 30, 60,
            // 30 and 30 for periods four to nine; Time(120) gives a TimeSpan of two minutes.
            TimePeriodLength1 = Time(120);
            TimePeriodLength2 = Time(120);
            TimePeriodLength3 = Time(120);
            TimePeriodLength4 = Time(60);
            TimePeriodLength5 = Time(30);
            TimePeriodLength6 = Time(30);
            TimePeriodLength7 = Time(60);
            TimePeriodLength8 = Time(30);
            TimePeriodLength9 = Time(30);
            // Timeout 1 defaults to 30 seconds and timeout 2 to 60.
            TimeTimeout1 = Time(30);
            TimeTimeout2 = Time(60);
            // The default is Down, so a reset puts the period clock at the period's length rather
            // than at zero.
            PeriodClockDirection = new ClockDirectionOption(TimeKeeper.CountDirectionEnum.Down);
            DigitType = new DigitTypeOption(LEDTypeEnum.Segments);
            // Default team names go through TeamOptions(string); the parameterless constructor is
            // not used here.
            Team1 = new TeamOptions("Home Team");
            Team2 = new TeamOptions("Visitor Team");
            TextTeam1Player = new StringOption("Home Contender");
            TextTeam2Player = new StringOption("Visitor Contender");
            TextPeriod = new StringOption("Period");
            TextPeriodTime = new StringOption("Period Time");
            TextMatchNumber = new StringOption("Match");
            TextWeight = new StringOption("Weight");
            UseTeamScores = new BooleanOption(true);
            VideosEnabled = new BooleanOption(false);
            ConfirmPeriodTimeReset = new BooleanOption(false);
            ConfirmCloseScoreboard = new BooleanOption(true);
            // The selected element display starts switched off, with a thickness of 3 and orange
            // as its starting colour.
            SelectedElementDisplayScreenEnabled = new BooleanOption(false);
            ShowIntroScreenAtStartup = new BooleanOption(true);
            SelectedElementDisplayScreenThickness = new IntegerOption(3);
            // Dark grey, with red, green and blue each at 64 out of 255.
            ColorBackground = new ColorOption(Color.FromArgb(64, 64, 64));
            ColorNumberBackground = new ColorOption(Color.Black);
            ColorTextAndBorders = new ColorOption(Color.White);
            ColorPeriodClock = new ColorOption(Color.Yellow);
            ColorPeriod = new ColorOption(Color.Yellow);
            ColorMatchNumber = new ColorOption(Color.Orange);
            ColorWeight = new ColorOption(Color.Orange);
            ColorTeam1Score = new ColorOption(Color.Green);
            ColorTeam2Score = new ColorOption(Color.Red);
            ColorTeam1Name = new ColorOption(Color.White);
            ColorTeam2Name = new ColorOption(Color.White);
            ColorTeam1PlayerName = new ColorOption(Color.White);
            ColorTeam2PlayerName = new ColorOption(Color.White);
            SelectedElementDisplayScreenColor = new ColorOption(Color.Orange);
            // A single Font instance, bold and underlined Arial at 12 points, is handed to five of
            // the six font options; only the scoreboard title gets a font of its own.
            Font Header = new Font("Arial", 12F, FontStyle.Bold | FontStyle.Underline);
            FontTeam1PlayerName = new FontOption(Header);
            FontTeam2PlayerName = new FontOption(Header);
            FontTeam1Name = new FontOption(Header);
            FontTeam2Name = new FontOption(Header);
            FontScoreboardTitle = new FontOption(new Font("Microsoft Sans Serif", 12F));
            FontOtherFieldHeaders = new FontOption(Header);
            // The four picture options are built without a default argument.
            PictureScoreboardLogo = new PictureOption();
            PictureTopLeftPicture = new PictureOption();
            PictureTopRightPicture = new PictureOption();
            PictureBackgroundPictureDisplayScreen = new PictureOption();
            // Each default sound is a wav file in Application.StartupPath, the folder the program
            // started from. Nothing checks for the file here; a missing one is reported by
            // NoticeMissingFiles whenever the options are applied.
            SoundBuzzer = new SoundOption(Path.Combine(Application.StartupPath, "BuzzerLoop.wav"));
            SoundEndOfPeriod = new SoundOption(Path.Combine(Application.StartupPath, "Buzzer.wav"));
            SoundEndOfTimeout = new SoundOption(Path.Combine(Application.StartupPath, "Horn.wav"));
            // The remaining groups are built with their parameterless constructors and carry their
            // own defaults.
            KeyDebounce = new KeyDebounceOption();
            TopDisplayContent = new ContentDisplayOptions();
            DataOutput = new GALRARIX.DataOutput.DataOutputOptions();
            NoticeLogger = new NoticeLog.NoticeLoggerOptions();
            VideoPlayer = new VideoPlayerOptions();
            ScoreBanner = new GALRARIX.ScoreBanner.ScoreBannerOptions();
        }

        /// <summary>
        /// This is an instance method, unlike Time, because each new KeyOption is given m_oKeys;
        /// all twenty-nine key fields are created through it.
        /// </summary>
        private KeyOption Key(Keys DefaultKey)
        {
            return new KeyOption(m_oKeys, DefaultKey);
        }

        /// <summary>
        /// Takes whole seconds only; for example, Time(90) gives a TimeSpan of one minute thirty.
        /// </summary>
        private static TimeOption Time(int Seconds)
        {
            return new TimeOption(TimeSpan.FromSeconds(Seconds));
        }
    }

    /// <summary>A team: its name and its logo picture.</summary>
    internal class TeamOptions : BaseOptionObject
    {
        public StringOption Name;
        public PictureOption Logo;

        /// <summary>
        /// Leaves the name empty; ScoreboardOptions always passes a name instead.
        /// </summary>
        public TeamOptions() : this("")
        {
        }

        public TeamOptions(string DefaultName)
        {
            // ExportTeam includes the logo only when this path names an existing file, and
            // ImportTeam sets Logo to an empty string when the team file carries no logo bytes.
            Name = new StringOption(DefaultName);
            Logo = new PictureOption();
        }
    }
}
