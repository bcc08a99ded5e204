/*
 * Declares the options window's controls (tab pages plus key, picture, sound, text, color, font,
 * number and time selectors) along with the option objects, binding lists and callbacks the form
 * keeps as state. The constructor attaches handlers for the Resize, Disposed, FormClosing and Load
 * events and then calls InitializeComponent. Dispose releases the components container only when
 * called with disposing true and a container exists, and always passes the call on to the base
 * Form.
 */
using System.ComponentModel;
using System.Diagnostics;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using System.Net.NetworkInformation;


using NoticeLog;
using GALRARIX.Common;
using GALRARIX.OptionsModularUI;
using GALRARIX.Options;
using GALRARIX.OptionsModular;
using GALRARIX.NetworkScoreboard;
using GALRARIX.HttpRemote2;
using GALRARIX.ScoreBanner;

namespace Wrestling_Scoreboard_Standard 
{
partial class frmOptions: System.Windows.Forms.Form
{
	//Form overrides dispose to clean up the component list.
	[DebuggerNonUserCode()]
	protected override void Dispose(bool disposing)
	{
		// The try/finally makes base.Dispose run even if disposing the container throws, so the
		// Form's own resources and child controls are still released.
		try
		{
			// When disposing is false the call comes from finalization, where other managed
			// objects must not be touched. A null check is needed because the container field is
			// only set if something assigns it.
			if (disposing && components != null)
			{
				// Disposing the container also disposes every component that was added to it.
				components.Dispose();
			}
		}
		finally
		{
			base.Dispose(disposing);
		}
	}
	
	/// <summary>
	/// Holds the form's components. Dispose releases it, and it stays null unless assigned.
	/// </summary>
	private System.ComponentModel.IContainer components;
	private Button _btnOk;
	private Button _btnCancel;
	private KeySelect _ksPeriodClockReset;
	private PictureSelect _psScoreboardLogo;
	private ProfileScreenSelector _pssScreens;
	private CheckBox _chkShowIntroScreenAtStartup;
	private TabControl _tcTabs;
	private TabPage _tabKeys;
	private TabPage _tabDataOutput;
	private TabPage _tabOther;
	private TabPage _tabScreenConfiguration;
	private DataOutputSelect _dosDataOutput;
	private LogDisplay _ldNotices;
	private TabPage _tabWebRemote;
	private HttpRemoteServerSelect _hrssWebRemote;
	private Label _Label4;
	private Label _Label3;
	private TabPage _tabSounds;
	private SoundSelect _ssBuzzer;
	private SoundSelect _ssEndOfTimeout;
	private SoundSelect _ssEndOfPeriod;
	private TabPage _tabTeams;
	private PictureSelect _psTeamLogoTeam2;
	private PictureSelect _psTeamLogoTeam1;
	private TextSelect _tsTeamNameTeam2;
	private TextSelect _tsTeamNameTeam1;
	private TabPage _tabVideos;
	private VideoPlayerSelect _vpsVideoPlayer;
	private GroupBox _gbTeam1;
	private Button _btnTeam1Export;
	private Button _btnTeam1Import;
	private GroupBox _gbTeam2;
	private Button _btnTeam2Import;
	private Button _btnTeam2Export;
	private ContentDisplaySelect _cdsTopDisplayContent;
	private DigitTypeSelect _dtsDigitType;
	private ClockDirectionSelect _cdsPeriodClockDirection;
	private TabPage _tabGameSetup;
	private TabPage _tabText;
	private TextSelect _tsTextPeriod;
	private TextSelect _tsTextMatchNumber;
	private TextSelect _tsTextPossession;
	private Button _btnTextReset;
	private TabPage _tabColors;
	private ColorSelect _csColorBackground;
	private ColorSelect _csColorTeam1Score;
	private ColorSelect _csColorMatchNumber;
	private ColorSelect _csColorPeriod;
	private ColorSelect _csColorPeriodClock;
	private ColorSelect _csColorTextAndBorders;
	private ColorSelect _csColorNumberBackground;
	private Button _btnColorsReset;
	private ColorSelect _csColorTeam1Name;
	private ColorSelect _csColorTeam2Name;
	private FontSelect _fsFontOtherFieldHeaders;
	private FontSelect _fsFontTeam2;
	private FontSelect _fsFontTeam1;
	private Button _btnFontReset;
	private FontSelect _fsFontScoreboardTitle;
	private Label _lblText;
	private Label _lblFonts;
	private PictureSelect _psPictureTopRightPicture;
	private PictureSelect _psPictureTopLeftPicture;
	private PictureSelect _psPictureBackgroundPictureDisplayScreen;
	private TextSelect _tsTextWeight;
	private KeySelect _ksPossessionTeam2;
	private KeySelect _ksPossessionTeam1;
	private KeySelect _ksPeriodMinus1;
	private KeySelect _ksPeriodPlus1;
	private KeySelect _ksShowGameClockTimeOfDay;
	private KeySelect _ksTimeout2;
	private KeySelect _ksTimeout1;
	private KeySelect _ksShowScoreboard;
	private KeySelect _ksBuzzerSound;
	private KeySelect _ksNewMatch;
	private KeySelect _ksClearValue;
	private KeySelect _ksPossessionNone;
	private KeySelect _ksTeam1PlayerScorePlus1;
	private KeySelect _ksMatchNumberMinus1;
	private KeySelect _ksMatchNumberPlus1;
	private KeySelect _ksTeam1PlayerScoreMinus1;
	private KeySelect _ksTeam1PlayerScorePlus3;
	private KeySelect _ksTeam1PlayerScorePlus2;
	private KeySelect _ksTeam1TeamScoreMinus1;
	private KeySelect _ksTeam1TeamScorePlus1;
	private KeySelect _ksTeam2TeamScoreMinus1;
	private KeySelect _ksTeam2TeamScorePlus1;
	private KeySelect _ksWeightMinus1;
	private KeySelect _ksWeightPlus1;
	private KeySelect _ksTeam2PlayerScoreMinus1;
	private KeySelect _ksTeam2PlayerScorePlus3;
	private KeySelect _ksTeam2PlayerScorePlus2;
	private KeySelect _ksTeam2PlayerScorePlus1;
	private Label _lblKeysTeam2;
	private Label _lblKeysClick;
	private Label _lblKeysClock;
	private Label _lblKeysTeam1;
	private Label _lblKeysPeriod;
	private Label _lblKeysPossession;
	private Label _lblKeysOther;
	private Button _btnKeysReset;
	private Button _btnKeysPrint;
	private KeyDebounceSelect _kdsKeyDebounce;
	private TextSelect _tsTextPeriodTime;
	private KeySelect _ksPeriodClockStop;
	private KeySelect _ksPeriodClockStart;
	private TableLayoutPanel _tlpScreenConfiguration;
	private CheckBox _chkConfirmCloseScoreboard;
	private CheckBox _chkConfirmPeriodTimeReset;
	private Label _lblOtherConfirm;
	private KeySelect _ksShowCorrectionScreen;
	private TabPage _tabScoreBannerDisplay;
	private TabPage _tabScoreBannerColors;
	private GALRARIX.ScoreBanner.DisplaySettings _ctlScoreBannerDisplaySettings;
	private GALRARIX.ScoreBanner.ColorSettings _ctlScoreBannerColorSettings;
	private TableLayoutPanel _tlpScoreBannerColors;
	private TableLayoutPanel _tlpScreenConfigurationItems;
	private CheckBox _chkShowScoreBanner;
	private ColorSelect _csSelectedElementDisplayScreenColor;
	private Label _lblSelectedElementDisplayScreenThickness;
	private CheckBox _chkSelectedElementDisplayScreenEnabled;
	/// <summary>
	/// The first of nine TimeSelect2 period-length selectors, numbered 1 to 9. Numbers 2 to 9 are
	/// declared further down, together with their heading label.
	/// </summary>
	private TimeSelect2 _tsPeriodLength1;
	private TimeSelect2 _tsTimeout2;
	private TimeSelect2 _tsTimeout1;
	private NumberSelect _nsSelectedElementDisplayScreenThickness;
	private TableLayoutPanel _tlpScreenConfigurationMain;
	private GroupBox _gbBackgroundPictures;
	private CheckBox _chkVideosEnabled;
	private Button _btnRegistration;
	private Button _btnUpgradeOptions;
	private Button _btnApply;
	private Label _lblKeysMatchNumberWeight;
	private ColorSelect _csColorWeight;
	private TextSelect _tsTeam2Player;
	private TextSelect _tsTeam1Player;
	private ColorSelect _csColorTeam2Score;
	private Label _lblPeriodTimeDurations;
	private TimeSelect2 _tsPeriodLength9;
	private TimeSelect2 _tsPeriodLength8;
	private TimeSelect2 _tsPeriodLength7;
	private TimeSelect2 _tsPeriodLength6;
	private TimeSelect2 _tsPeriodLength5;
	private TimeSelect2 _tsPeriodLength4;
	private TimeSelect2 _tsPeriodLength3;
	private TimeSelect2 _tsPeriodLength2;
	private TabControl _TabControl1;
	private CheckBox _chkUseTeamScores;
	private ColorSelect _csColorTeam1PlayerName;
	private ColorSelect _csColorTeam2PlayerName;
	private FontSelect _fsFontTeam2PlayerName;
	private FontSelect _fsFontTeam1PlayerName;
#region"Startup Code"
	
	/// <summary>
	/// A constant, so the text "Options" is fixed at compile time and shared by every use in the
	/// class.
	/// </summary>
	private const string SCREEN_NAME = "Options";
	/// <summary>
	/// The option objects are plain fields with no initializer, so they are null until some code
	/// assigns them.
	/// </summary>
	private ScoreboardOptions m_oOptions;
	private NonSavedOptions m_oNonSavedOptions;
	private WrestlingScoreboardStandard _m_oScoreboard;
	private HttpRemoteServerSelectManager _m_oWebRemoteSelectManager;
	/// <summary>
	/// The binding lists are created by field initializers. These run before the constructor body,
	/// so the lists exist, empty, before InitializeComponent or any event handler can reach them.
	/// </summary>
	private KeyBindingList m_oKeyBindings = new KeyBindingList();
	private PictureBindingList m_oPictureBindings = new PictureBindingList();
	private CheckboxBindingList m_oCheckboxBindings = new CheckboxBindingList();
	private SoundBindingList m_oSoundBindings = new SoundBindingList();
	private StringBindingList m_oStringBindings = new StringBindingList();
	/// <summary>
	/// Typed over object, so this list accepts bindings of any kind that the specialized lists
	/// above do not cover.
	/// </summary>
	private GenericBindingList<object> m_oOtherBindings = new GenericBindingList<object>();
	private BooleanOption _m_oSelectedElementDisplayScreenEnabled;
	private BooleanOption _m_oDataOutputEnabled;
	private BooleanOption _m_oVideosEnabled;
	private PictureOption _m_oPictureTopLeftPicture;
	private PictureOption _m_oPictureTopRightPicture;
	/// <summary>
	/// Starts false when the form is created.
	/// </summary>
	private bool m_TopLeftRightPicturesPrevEnabled = false;
	/// <summary>
	/// Starts true. It is a plain field, so it stays true until code assigns false.
	/// </summary>
	private bool m_Loading = true;
	/// <summary>
	/// The setting arrays have no initializer and are null until assigned. Code that reads them
	/// before then gets a NullReferenceException on any element access.
	/// </summary>
	private KeySetting[] m_oKeysSettings;
	private TextSetting[] m_oTextTabTextSettings;
	private FontSetting[] m_oTextTabFontSettings;
	private ColorSetting[] m_oColorTabColorSettings;
	/// <summary>
	/// Both callbacks are ExecuteDelegate references that stay null until set. Invoking one while
	/// it is null throws.
	/// </summary>
	private ExecuteDelegate m_oApplyCallback;
	private ExecuteDelegate m_oCloseCallback;
	/// <summary>
	/// Created at declaration, so it is never null from construction on. Because it is a
	/// DisposableList, its entries are objects meant to be disposed together.
	/// </summary>
	private GALRARIX.Common.DisposableList m_oOptionsSyncingFromMainScoreboard = new GALRARIX.Common.DisposableList();
	
	/// <summary>
	/// The constructor subscribes the form's own event handlers and then builds the designer
	/// layout.
	/// </summary>
	public frmOptions()
	{
		// Handlers are attached before InitializeComponent. If that call changes the form's size,
		// frmOptions_Resize already runs during it, while later controls may not exist yet.
		Resize += frmOptions_Resize;
		// frmOptions_Disposed runs when the form raises Disposed, which happens during
		// base.Dispose after the components container has been released.
		Disposed += frmOptions_Disposed;
		FormClosing += frmOptions_FormClosing;
		// Load fires the first time the form is shown, so by then the constructor has finished and
		// InitializeComponent has completed.
		Load += frmOptions_Load;
		
		//This call is required by the Windows Form Designer.
		InitializeComponent();
	}
#endregion
	
}
	
}
