/*
 * Runs a wrestling scoreboard on top of a network scoreboard base class: it holds the options, the
 * clocks, the scores, the sounds and the video player, and hands screens read-only views and
 * controllers for them. One network timer ticks the period, timeout and time-of-day clocks
 * together, and a main-clock source value picks which of them the main clock shows. A set of
 * dependent booleans recomputes which clock operations are allowed whenever that source or the
 * period clock's running state changes. Methods marked as network actions first offer the call to
 * the action sender and return if it was forwarded; otherwise they run locally. Option edits go
 * through SaveAndApplyOptions, which waits while QueueChanges is set and then saves the options
 * and pushes them to the parts and to other instances. A small JSON web remote answers four paths,
 * and registration checks list licensed features that are switched on but not covered, so the user
 * can disable them.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using GALRARIX.Scoreboard;
using System.Runtime.CompilerServices;
using System.Web;
using System.Net;
using GALRARIX;
using GALRARIX.NetworkScoreboard;
using GALRARIX.OptionsModularUI;
using GALRARIX.NetworkScoreboardComponents;
using NoticeLog;
using GALRARIX.OptionsModular;
using GALRARIX.TimeComponents;
using GALRARIX.Timing;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.Common;
using GALRARIX.StringComponents;
using GALRARIX.DataOutput;
using GALRARIX.NumberComponents;
using GALRARIX.HttpRemote2;
using GALRARIX.HttpConnection;
using GALRARIX.Registration;
using GALRARIX.ScoreboardStateSave;
using GALRARIX.OptionsModular.OptionStorageRegistry;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Newtonsoft.Json;
using Wrestling_Scoreboard_Standard.My;
using System.IO;
using HttpRemote2 = GALRARIX.HttpRemote2;
using ScoreboardIntro = GALRARIX.ScoreboardIntro;
using Sportzcast = GALRARIX.Sportzcast;

namespace Wrestling_Scoreboard_Standard
{
    public partial class WrestlingScoreboardStandard : BaseNetworkScoreboard
    {
        /// <summary>
        /// Live scoreboard options. The options screen edits a copy, and
        /// ApplyOptionsFromOptionsScreen copies that copy back into this object;
        /// m_oOptionsStorage.Save persists it.
        /// </summary>
        private ScoreboardOptions m_oOptions;
        private ParentKeyKeyPathOptions m_oOptionsStorage;
        private InteractiveOptions m_oInteractiveOptions;
        /// <summary>
        /// Storage for the interactive options (imported files, web remote settings). It is saved
        /// on close, after imported files are cleaned up, and whenever the web remote manager
        /// raises SaveOptions.
        /// </summary>
        private ParentKeyKeyPathOptions m_oInteractiveOptionsStorage;
        /// <summary>
        /// Base registry path, under the current user, for this program. ProgramRegistryKeyPath
        /// appends ProgramNameRegistry, and the Options, InteractiveOptions and Profile subkeys
        /// hang below it.
        /// </summary>
        private const string REGISTRY_KEY_PATH_BASE = @"Software\VB and VBA Program Settings";
        /// <summary>
        /// Screen type ids used by GetProfileScreenTypeGroups. The control id and the landscape id
        /// make up the default profile, and the landscape id is the replacement when the control
        /// screen feature is disabled.
        /// </summary>
        internal const string SCREEN_TYPE_ID_CONTROL = "control";
        internal const string SCREEN_TYPE_ID_DISPLAY_LANDSCAPE = "display-landscape";
        internal const string SCREEN_TYPE_ID_DISPLAY_PORTRAIT = "display-portrait";
        private HttpRemoteServer _m_oWebRemoteServer = null;

        /// <summary>
        /// Reassigning this property moves the RequestReceived subscription from the old server to
        /// the new one, so the handler is never attached twice and never stays on a discarded
        /// server. The setter is synchronized, which locks on this instance. The wrapped fields
        /// below follow the same pattern with their own events.
        /// </summary>
        private HttpRemoteServer m_oWebRemoteServer
        {
            get
            {
                return _m_oWebRemoteServer;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oWebRemoteServer != null)
                {
                    _m_oWebRemoteServer.RequestReceived -= m_oWebRemoteServer_RequestReceived;
                }

                _m_oWebRemoteServer = value;
                if (_m_oWebRemoteServer != null)
                {
                    _m_oWebRemoteServer.RequestReceived += m_oWebRemoteServer_RequestReceived;
                }
            }
        }

        private ContentTokenHandler _m_oContentTokenHandler = null;

        /// <summary>
        /// The token handler asks m_oContentTokenHandler_TokenContentRequested to fill in page
        /// tokens for the web remote.
        /// </summary>
        private ContentTokenHandler m_oContentTokenHandler
        {
            get
            {
                return _m_oContentTokenHandler;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oContentTokenHandler != null)
                {
                    _m_oContentTokenHandler.TokenContentRequested -= m_oContentTokenHandler_TokenContentRequested;
                }

                _m_oContentTokenHandler = value;
                if (_m_oContentTokenHandler != null)
                {
                    _m_oContentTokenHandler.TokenContentRequested += m_oContentTokenHandler_TokenContentRequested;
                }
            }
        }

        private HttpRemoteServerManager _m_oWebRemoteServerManager;

        /// <summary>
        /// The manager raises SaveOptions when web remote settings change, and the handler persists
        /// the interactive options in which those settings are stored.
        /// </summary>
        private HttpRemoteServerManager m_oWebRemoteServerManager
        {
            get
            {
                return _m_oWebRemoteServerManager;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oWebRemoteServerManager != null)
                {
                    _m_oWebRemoteServerManager.SaveOptions -= m_oWebRemoteServerManager_SaveOptions;
                }

                _m_oWebRemoteServerManager = value;
                if (_m_oWebRemoteServerManager != null)
                {
                    _m_oWebRemoteServerManager.SaveOptions += m_oWebRemoteServerManager_SaveOptions;
                }
            }
        }

        /// <summary>
        /// The state saver takes and restores snapshots of the scoreboard; the storage reads and
        /// writes them, as StateSave and StateLoad show.
        /// </summary>
        private ScoreboardStateSaver m_oScoreboardStateSaver;
        private ParentKeyKeyPath m_oScoreboardStateStorage;
        private NetworkTimer _m_oSaveStateTimer = null;

        /// <summary>
        /// Each tick saves the scoreboard state. In standalone mode CloseScoreboard stops this
        /// timer before the final save.
        /// </summary>
        private NetworkTimer m_oSaveStateTimer
        {
            get
            {
                return _m_oSaveStateTimer;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oSaveStateTimer != null)
                {
                    _m_oSaveStateTimer.Tick -= m_oSaveStateTimer_Tick;
                }

                _m_oSaveStateTimer = value;
                if (_m_oSaveStateTimer != null)
                {
                    _m_oSaveStateTimer.Tick += m_oSaveStateTimer_Tick;
                }
            }
        }

        /// <summary>
        /// CloseScoreboard writes the state only while this is true, so a close does not write
        /// state unless state was loaded first.
        /// </summary>
        private bool m_LoadedState = false;
        private NoticeLogger m_oNoticeLogger;
        private DataOutput _m_oDataOutput = null;

        private DataOutput m_oDataOutput
        {
            get
            {
                return _m_oDataOutput;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oDataOutput != null)
                {
                    _m_oDataOutput.SportzcastDataNeeded -= m_oDataOutput_SportzcastDataNeeded;
                }

                _m_oDataOutput = value;
                if (_m_oDataOutput != null)
                {
                    _m_oDataOutput.SportzcastDataNeeded += m_oDataOutput_SportzcastDataNeeded;
                }
            }
        }

        private NetworkTimer _m_oClockTimer = null;

        /// <summary>
        /// A single timer drives all three clocks so they advance on the same ticks.
        /// </summary>
        private NetworkTimer m_oClockTimer
        {
            get
            {
                return _m_oClockTimer;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oClockTimer != null)
                {
                    _m_oClockTimer.Tick -= m_oClockTimer_Tick;
                }

                _m_oClockTimer = value;
                if (_m_oClockTimer != null)
                {
                    _m_oClockTimer.Tick += m_oClockTimer_Tick;
                }
            }
        }

        private Clock _m_oPeriodTime = null;

        /// <summary>
        /// Period clock. Its external-request events can be cancelled by the handlers below when
        /// the period clock is not the main clock. Reaching its count target plays the
        /// end-of-period sound.
        /// </summary>
        private Clock m_oPeriodTime
        {
            get
            {
                return _m_oPeriodTime;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oPeriodTime != null)
                {
                    _m_oPeriodTime.RunningChanged -= m_oPeriodTime_RunningChanged;
                    _m_oPeriodTime.ExternalToggleRunning -= m_oPeriodTime_ExternalToggleRunning;
                    _m_oPeriodTime.ExternalSetTime -= m_oPeriodTime_ExternalSetTime;
                    _m_oPeriodTime.ExternalChangeTime -= m_oPeriodTime_ExternalChangeTime;
                    _m_oPeriodTime.ExternalClearTime -= m_oPeriodTime_ExternalClearTime;

                    _m_oPeriodTime.CountToTimeReached -= m_oPeriodTime_CountToTimeReached;
                    _m_oPeriodTime.CanChangeRunningChanged -= m_oPeriodTime_CanChangeRunningChanged;
                }

                _m_oPeriodTime = value;
                if (_m_oPeriodTime != null)
                {
                    _m_oPeriodTime.RunningChanged += m_oPeriodTime_RunningChanged;
                    _m_oPeriodTime.ExternalToggleRunning += m_oPeriodTime_ExternalToggleRunning;
                    _m_oPeriodTime.ExternalSetTime += m_oPeriodTime_ExternalSetTime;
                    _m_oPeriodTime.ExternalChangeTime += m_oPeriodTime_ExternalChangeTime;
                    _m_oPeriodTime.ExternalClearTime += m_oPeriodTime_ExternalClearTime;

                    _m_oPeriodTime.CountToTimeReached += m_oPeriodTime_CountToTimeReached;
                    _m_oPeriodTime.CanChangeRunningChanged += m_oPeriodTime_CanChangeRunningChanged;
                }
            }
        }

        /// <summary>
        /// Web remote command receivers. They are only held here and are wired to the clocks
        /// elsewhere.
        /// </summary>
        private HttpRemote2.CommandReceiverTime m_oPeriodTimeWebRemote = null;
        private HttpRemote2.CommandReceiverActionExecute m_oPeriodTimeResetWebRemote = null;
        private HttpRemote2.CommandReceiverActionExecute m_oPeriodTimeResetForceWebRemote = null;
        private Clock _m_oTimeoutTime = null;

        /// <summary>
        /// Timeout clock. When it reaches its target while running, the end-of-timeout sound plays
        /// and the timeout ends.
        /// </summary>
        private Clock m_oTimeoutTime
        {
            get
            {
                return _m_oTimeoutTime;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oTimeoutTime != null)
                {
                    _m_oTimeoutTime.CountToTimeReached -= m_oTimeoutTime_CountToTimeReached;
                }

                _m_oTimeoutTime = value;
                if (_m_oTimeoutTime != null)
                {
                    _m_oTimeoutTime.CountToTimeReached += m_oTimeoutTime_CountToTimeReached;
                }
            }
        }

        private HttpRemote2.CommandReceiverActionExecute m_oTimeout1ToggleWebRemote = null;
        private HttpRemote2.CommandReceiverActionExecute m_oTimeout2ToggleWebRemote = null;

        /// <summary>
        /// Which clock the main clock display shows. Only PeriodTime lets the operator start, stop,
        /// set or reset the main clock.
        /// </summary>
        public enum MainClockSourceEnum
        {
            PeriodTime,
            Timeout,
            TimeOfDay
        }

        /// <summary>
        /// None while no timeout is active; otherwise the timeout whose length was loaded into the
        /// timeout clock.
        /// </summary>
        public enum TimeoutTypeEnum
        {
            None,
            Timeout1,
            Timeout2
        }

        private EnumValueGeneric<TimeoutTypeEnum> m_oTimeoutType;
        private TimeOfDay m_oTimeOfDay;
        private EnumValueGeneric<MainClockSourceEnum> _m_oMainClockSource = null;

        /// <summary>
        /// Current main clock source. Every change refreshes all six permission values through
        /// m_oMainClockSource_DataChanged.
        /// </summary>
        private EnumValueGeneric<MainClockSourceEnum> m_oMainClockSource
        {
            get
            {
                return _m_oMainClockSource;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oMainClockSource != null)
                {
                    _m_oMainClockSource.DataChanged -= m_oMainClockSource_DataChanged;
                }

                _m_oMainClockSource = value;
                if (_m_oMainClockSource != null)
                {
                    _m_oMainClockSource.DataChanged += m_oMainClockSource_DataChanged;
                }
            }
        }

        /// <summary>
        /// Source shown before a timeout began (PeriodTime or TimeOfDay). TimeoutStop restores it.
        /// </summary>
        private EnumValueGeneric<MainClockSourceEnum> m_oMainClockPreviousSource;
        /// <summary>
        /// Formatted main clock text. ApplyMainClockSourceOption points it at the source of the
        /// selected option.
        /// </summary>
        private StringPassthrough m_oMainClockFormatted;
        private SourceSelector<MainClockSourceEnum, MainClockSourceOption> m_oMainClockSourceSelector;
        private HttpRemote2.CommandReceiverActionExecute m_oToggleTimeOfDayWebRemote = null;
        private DependentSingleValueGeneric<bool> _m_oCanStartStopMainClock = null;

        /// <summary>
        /// Each dependent boolean raises UpdateNeeded when Update is called, and its handler
        /// recomputes Value from the main clock source and the period clock. The setter moves that
        /// subscription like the other wrapped fields.
        /// </summary>
        private DependentSingleValueGeneric<bool> m_oCanStartStopMainClock
        {
            get
            {
                return _m_oCanStartStopMainClock;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oCanStartStopMainClock != null)
                {
                    _m_oCanStartStopMainClock.UpdateNeeded -= m_oCanStartStopMainClock_UpdateNeeded;
                }

                _m_oCanStartStopMainClock = value;
                if (_m_oCanStartStopMainClock != null)
                {
                    _m_oCanStartStopMainClock.UpdateNeeded += m_oCanStartStopMainClock_UpdateNeeded;
                }
            }
        }

        private DependentSingleValueGeneric<bool> _m_oCanStartMainClock = null;

        private DependentSingleValueGeneric<bool> m_oCanStartMainClock
        {
            get
            {
                return _m_oCanStartMainClock;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oCanStartMainClock != null)
                {
                    _m_oCanStartMainClock.UpdateNeeded -= m_oCanStartMainClock_UpdateNeeded;
                }

                _m_oCanStartMainClock = value;
                if (_m_oCanStartMainClock != null)
                {
                    _m_oCanStartMainClock.UpdateNeeded += m_oCanStartMainClock_UpdateNeeded;
                }
            }
        }

        private DependentSingleValueGeneric<bool> _m_oCanStopMainClock = null;

        private DependentSingleValueGeneric<bool> m_oCanStopMainClock
        {
            get
            {
                return _m_oCanStopMainClock;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oCanStopMainClock != null)
                {
                    _m_oCanStopMainClock.UpdateNeeded -= m_oCanStopMainClock_UpdateNeeded;
                }

                _m_oCanStopMainClock = value;
                if (_m_oCanStopMainClock != null)
                {
                    _m_oCanStopMainClock.UpdateNeeded += m_oCanStopMainClock_UpdateNeeded;
                }
            }
        }

        private DependentSingleValueGeneric<bool> _m_oCanSetMainClock = null;

        private DependentSingleValueGeneric<bool> m_oCanSetMainClock
        {
            get
            {
                return _m_oCanSetMainClock;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oCanSetMainClock != null)
                {
                    _m_oCanSetMainClock.UpdateNeeded -= m_oCanSetMainClock_UpdateNeeded;
                }

                _m_oCanSetMainClock = value;
                if (_m_oCanSetMainClock != null)
                {
                    _m_oCanSetMainClock.UpdateNeeded += m_oCanSetMainClock_UpdateNeeded;
                }
            }
        }

        private DependentSingleValueGeneric<bool> _m_oCanResetMainClock = null;

        private DependentSingleValueGeneric<bool> m_oCanResetMainClock
        {
            get
            {
                return _m_oCanResetMainClock;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oCanResetMainClock != null)
                {
                    _m_oCanResetMainClock.UpdateNeeded -= m_oCanResetMainClock_UpdateNeeded;
                }

                _m_oCanResetMainClock = value;
                if (_m_oCanResetMainClock != null)
                {
                    _m_oCanResetMainClock.UpdateNeeded += m_oCanResetMainClock_UpdateNeeded;
                }
            }
        }

        private DependentSingleValueGeneric<bool> _m_oCanToggleTimeOfDay = null;

        private DependentSingleValueGeneric<bool> m_oCanToggleTimeOfDay
        {
            get
            {
                return _m_oCanToggleTimeOfDay;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oCanToggleTimeOfDay != null)
                {
                    _m_oCanToggleTimeOfDay.UpdateNeeded -= m_oCanToggleTimeOfDay_UpdateNeeded;
                }

                _m_oCanToggleTimeOfDay = value;
                if (_m_oCanToggleTimeOfDay != null)
                {
                    _m_oCanToggleTimeOfDay.UpdateNeeded += m_oCanToggleTimeOfDay_UpdateNeeded;
                }
            }
        }

        /// <summary>
        /// Names mirrored from the options by ScoreboardOptionsChanged, so screens can bind to
        /// them.
        /// </summary>
        private StringValue m_oTeam1Name;
        private StringValue m_oTeam2Name;
        private StringValue m_oTeam1WrestlerName;
        private StringValue m_oTeam2WrestlerName;
        private NumberContainer _m_oTeam1PlayerScore = null;

        /// <summary>
        /// Unlike the other wrapped fields, the number container setters attach no handlers. They
        /// only store the value while holding the instance lock.
        /// </summary>
        private NumberContainer m_oTeam1PlayerScore
        {
            get
            {
                return _m_oTeam1PlayerScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _m_oTeam1PlayerScore = value;
            }
        }

        private HttpRemote2.CommandReceiverNumber m_oTeam1PlayerScoreWebRemote = null;
        private NumberContainer _m_oMatchNumber = null;

        private NumberContainer m_oMatchNumber
        {
            get
            {
                return _m_oMatchNumber;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _m_oMatchNumber = value;
            }
        }

        private HttpRemote2.CommandReceiverNumber m_oMatchNumberWebRemote = null;
        private NumberContainer _m_oTeam1TeamScore = null;

        private NumberContainer m_oTeam1TeamScore
        {
            get
            {
                return _m_oTeam1TeamScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _m_oTeam1TeamScore = value;
            }
        }

        private HttpRemote2.CommandReceiverNumber m_oTeam1TeamScoreWebRemote = null;
        private NumberContainer _m_oTeam2PlayerScore = null;

        private NumberContainer m_oTeam2PlayerScore
        {
            get
            {
                return _m_oTeam2PlayerScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _m_oTeam2PlayerScore = value;
            }
        }

        private HttpRemote2.CommandReceiverNumber m_oTeam2PlayerScoreWebRemote = null;
        private NumberContainer _m_oWeight = null;

        private NumberContainer m_oWeight
        {
            get
            {
                return _m_oWeight;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _m_oWeight = value;
            }
        }

        private HttpRemote2.CommandReceiverNumber m_oWeightWebRemote = null;
        private NumberContainer _m_oTeam2TeamScore = null;

        private NumberContainer m_oTeam2TeamScore
        {
            get
            {
                return _m_oTeam2TeamScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _m_oTeam2TeamScore = value;
            }
        }

        private HttpRemote2.CommandReceiverNumber m_oTeam2TeamScoreWebRemote = null;
        private NumberContainer _m_oPeriod = null;

        /// <summary>
        /// A change of period recomputes the period clock's count-up target, because each period
        /// can have its own length.
        /// </summary>
        private NumberContainer m_oPeriod
        {
            get
            {
                return _m_oPeriod;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oPeriod != null)
                {
                    _m_oPeriod.ValueChanged -= m_oPeriod_ValueChanged;
                }

                _m_oPeriod = value;
                if (_m_oPeriod != null)
                {
                    _m_oPeriod.ValueChanged += m_oPeriod_ValueChanged;
                }
            }
        }

        private PeriodControllerBackend _m_oPeriodControllerWebRemote = null;

        /// <summary>
        /// After the web remote updates the period, the handler stores whether the number actually
        /// changed in the command response.
        /// </summary>
        private PeriodControllerBackend m_oPeriodControllerWebRemote
        {
            get
            {
                return _m_oPeriodControllerWebRemote;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oPeriodControllerWebRemote != null)
                {
                    _m_oPeriodControllerWebRemote.AfterUpdate -= m_oPeriodControllerWebRemote_AfterUpdate;
                }

                _m_oPeriodControllerWebRemote = value;
                if (_m_oPeriodControllerWebRemote != null)
                {
                    _m_oPeriodControllerWebRemote.AfterUpdate += m_oPeriodControllerWebRemote_AfterUpdate;
                }
            }
        }

        private HttpRemote2.CommandReceiverNumber m_oPeriodWebRemote = null;
        /// <summary>
        /// Separate sounds: the buzzer loops until stopped, while the end-of-period and
        /// end-of-timeout sounds play once.
        /// </summary>
        private PlaySound m_oSoundBuzzer;
        private PlaySound m_oSoundEndOfPeriod;
        private PlaySound m_oSoundEndOfTimeout;
        private HttpRemote2.CommandReceiverActionExecute m_oBuzzerToggleWebRemote = null;
        private HttpRemote2.CommandReceiverActionExecute m_oNewMatchWebRemote = null;
        private VideoPlayer _m_oVideoPlayer = null;

        /// <summary>
        /// Playback start and end refresh CanShowScoreboard. A queue trigger is cancelled while
        /// videos are disabled in the options.
        /// </summary>
        private VideoPlayer m_oVideoPlayer
        {
            get
            {
                return _m_oVideoPlayer;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oVideoPlayer != null)
                {
                    _m_oVideoPlayer.PlaybackStarted -= m_oVideoPlayer_PlaybackStarted;
                    _m_oVideoPlayer.PlaybackEnded -= m_oVideoPlayer_PlaybackEnded;
                    _m_oVideoPlayer.ExternalTriggerQueue -= m_oVideoPlayer_ExternalTriggerQueue;
                }

                _m_oVideoPlayer = value;
                if (_m_oVideoPlayer != null)
                {
                    _m_oVideoPlayer.PlaybackStarted += m_oVideoPlayer_PlaybackStarted;
                    _m_oVideoPlayer.PlaybackEnded += m_oVideoPlayer_PlaybackEnded;
                    _m_oVideoPlayer.ExternalTriggerQueue += m_oVideoPlayer_ExternalTriggerQueue;
                }
            }
        }

        private HttpRemote2.CommandReceiverVideoPlayer m_oVideoPlayerWebRemote = null;
        private HttpRemote2.CommandReceiverActionExecute m_oShowScoreboardWebRemote = null;
        /// <summary>
        /// Created here at field initialization. ScoreboardOptionsChanged keeps its
        /// VideoPlayerOptions in step with the options.
        /// </summary>
        private HttpRemote2.TokenContentVideoPlayer m_oVideoPlayerTokenContent = new HttpRemote2.TokenContentVideoPlayer();
        private DependentSingleValueGeneric<bool> _m_oCanShowScoreboard = null;

        /// <summary>
        /// True while a video is playing. It tells screens that ShowScoreboard would stop playback
        /// and bring the scoreboard back.
        /// </summary>
        private DependentSingleValueGeneric<bool> m_oCanShowScoreboard
        {
            get
            {
                return _m_oCanShowScoreboard;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_m_oCanShowScoreboard != null)
                {
                    _m_oCanShowScoreboard.UpdateNeeded -= m_oCanShowScoreboard_UpdateNeeded;
                }

                _m_oCanShowScoreboard = value;
                if (_m_oCanShowScoreboard != null)
                {
                    _m_oCanShowScoreboard.UpdateNeeded += m_oCanShowScoreboard_UpdateNeeded;
                }
            }
        }

        /// <summary>
        /// Credit text. UpdateCreatedBy empties it when any code in m_oProgramCodesWithoutNorriRex
        /// is registered and otherwise sets a fixed web address.
        /// </summary>
        private StringValue m_oCreatedBy;
        private NetworkActionSender m_oActionSender;
        /// <summary>
        /// Raised as the last step of ScoreboardOptionsChanged, after every part has taken the new
        /// options.
        /// </summary>
        internal event OptionsChangedEventHandler OptionsChanged;
        internal delegate void OptionsChangedEventHandler(WrestlingScoreboardStandard sender);

        /// <summary>
        /// Non-null only while the options form is open. ShowOptions uses this to bring the open
        /// form forward instead of opening a second one.
        /// </summary>
        private frmOptions m_oOptionsForm = null;
        private OptionsUpgradePrompt m_oOptionsUpgradePrompt;
        private HelpFile _m_oHelp = null;

        private HelpFile m_oHelp
        {
            get
            {
                return _m_oHelp;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                HelpFile.PurchaseInformationClickedEventHandler obj = m_oHelp_PurchaseInformationClicked;
                if (_m_oHelp != null)
                {
                    _m_oHelp.PurchaseInformationClicked -= obj;
                }

                _m_oHelp = value;
                if (_m_oHelp != null)
                {
                    _m_oHelp.PurchaseInformationClicked += obj;
                }
            }
        }

        private ScoreboardIntro.ScoreboardIntro m_oScoreboardIntro;
        private List<FileOptionApplier> m_oFileOptionAppliers;
        private const string WEBSITE_URL = "www.NorriRex.example";
        internal long PROGRAM_CODE_LEVEL_1;
        internal long PROGRAM_CODE_LEVEL_1_WITHOUT_NORRIREX;
        internal long PROGRAM_CODE_LEVEL_2;
        internal long PROGRAM_CODE_LEVEL_2_WITHOUT_NORRIREX;
        internal long PROGRAM_CODE_LEVEL_3;
        internal long PROGRAM_CODE_LEVEL_3_WITHOUT_NORRIREX;
        internal long PROGRAM_CODE_LEVEL_4;
        internal long PROGRAM_CODE_LEVEL_4_WITHOUT_NORRIREX;
        internal long PROGRAM_CODE_SITE_LICENSE_LEVEL_1;
        internal long PROGRAM_CODE_SITE_LICENSE_LEVEL_1_WITHOUT_NORRIREX;
        internal long PROGRAM_CODE_SITE_LICENSE_LEVEL_2;
        internal long PROGRAM_CODE_SITE_LICENSE_LEVEL_2_WITHOUT_NORRIREX;
        internal long PROGRAM_CODE_SITE_LICENSE_LEVEL_3;
        internal long PROGRAM_CODE_SITE_LICENSE_LEVEL_3_WITHOUT_NORRIREX;
        internal long PROGRAM_CODE_SITE_LICENSE_LEVEL_4;
        internal long PROGRAM_CODE_SITE_LICENSE_LEVEL_4_WITHOUT_NORRIREX;
        internal long PROGRAM_CODE_PRIMARY;
        /// <summary>
        /// Program codes checked one by one by UpdateCreatedBy; the first registered one clears the
        /// credit text.
        /// </summary>
        private long[] m_oProgramCodesWithoutNorriRex;
        private RegMain _m_oRegistrationMain = null;

        /// <summary>
        /// The RegMain handler switches web remote processing off while the during-run registration
        /// notice is visible.
        /// </summary>
        private RegMain m_oRegistrationMain
        {
            get
            {
                return _m_oRegistrationMain;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                RegMain.VerifyRegDuringRunVisibleChangedEventHandler obj = m_oRegistrationMain_VerifyRegDuringRunVisibleChanged;
                if (_m_oRegistrationMain != null)
                {
                    _m_oRegistrationMain.VerifyRegDuringRunVisibleChanged -= obj;
                }

                _m_oRegistrationMain = value;
                if (_m_oRegistrationMain != null)
                {
                    _m_oRegistrationMain.VerifyRegDuringRunVisibleChanged += obj;
                }
            }
        }

        /// <summary>
        /// Features that can need a license. Each LicensedFeature entry ties one of these to a
        /// display name, a required program code and enable/disable callbacks.
        /// </summary>
        internal enum LicensedFeatureTypeEnum
        {
            PositionScreensUsingCoordinates,
            DataOutput,
            Videos,
            ScoreBanner,
            WebRemote,
            ControlScreen,
            TopLeftRightPictures
        }

        private delegate bool IsFeatureEnabledDelegate();

        private delegate void DisableFeatureDelegate();

        /// <summary>
        /// Read-only record of one licensed feature. The disable callback is stored as object and
        /// cast back on read; a null callback reads back as null, which
        /// DisableDuringRunFeaturesSelectedByUser checks before calling it.
        /// </summary>
        private class LicensedFeature
        {
            private LicensedFeatureTypeEnum m_lType;
            public LicensedFeatureTypeEnum Type
            {
                get
                {
                    return m_lType;
                }
            }

            private string m_sName;
            public string Name
            {
                get
                {
                    return m_sName;
                }
            }

            private string m_sDisableDetail;
            public string DisableDetail
            {
                get
                {
                    return m_sDisableDetail;
                }
            }

            private long m_lRequiredProgramCode;
            public long RequiredProgramCode
            {
                get
                {
                    return m_lRequiredProgramCode;
                }
            }

            private IsFeatureEnabledDelegate m_oIsFeatureEnabledCallback;
            public IsFeatureEnabledDelegate IsFeatureEnabledCallback
            {
                get
                {
                    return m_oIsFeatureEnabledCallback;
                }
            }

            private object m_oDisableFeatureCallback;
            public DisableFeatureDelegate DisableFeatureCallback
            {
                get
                {
                    return (DisableFeatureDelegate)m_oDisableFeatureCallback;
                }
            }

            public LicensedFeature(LicensedFeatureTypeEnum Type, string Name, string DisableDetail, long RequiredProgramCode, IsFeatureEnabledDelegate IsFeatureEnabledCallback, DisableFeatureDelegate DisableFeatureCallback)
            {
                m_lType = Type;
                m_sName = Name;
                m_sDisableDetail = DisableDetail;
                m_lRequiredProgramCode = RequiredProgramCode;
                m_oIsFeatureEnabledCallback = IsFeatureEnabledCallback;
                m_oDisableFeatureCallback = DisableFeatureCallback;
            }
        }

        private List<LicensedFeature> m_oLicensedFeatures;
        /// <summary>
        /// Startup skips the check when nothing is unregistered and passes 0 to VerifyRegDuringRun;
        /// DuringRun always runs the check and passes 15.
        /// </summary>
        internal enum DuringRunReasonEnum
        {
            Startup,
            DuringRun
        }

        private NetworkTimer _m_oRegistrationDuringRunTimer = null;

        /// <summary>
        /// Periodic registration check. CheckRegistrationDuringRun stops this timer while it runs
        /// and restarts it only if it had been running.
        /// </summary>
        private NetworkTimer m_oRegistrationDuringRunTimer
        {
            get
            {
                return _m_oRegistrationDuringRunTimer;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                NetworkTimer.TickEventHandler obj = m_oRegistrationDuringRunTimer_Tick;
                if (_m_oRegistrationDuringRunTimer != null)
                {
                    _m_oRegistrationDuringRunTimer.Tick -= obj;
                }

                _m_oRegistrationDuringRunTimer = value;
                if (_m_oRegistrationDuringRunTimer != null)
                {
                    _m_oRegistrationDuringRunTimer.Tick += obj;
                }
            }
        }

        private bool m_Launched = false;
        /// <summary>
        /// Together these batch option saves: while m_QueueChanges is true, SaveAndApplyOptions
        /// only sets m_NeedSaveAndApplyOptions, and clearing QueueChanges then performs one save
        /// for all the queued requests.
        /// </summary>
        private bool m_QueueChanges = false;
        private bool m_NeedSaveAndApplyOptions = false;
        /// <summary>
        /// Kept so the control screen group can be compared by identity and enabled or disabled as
        /// the licensed ControlScreen feature.
        /// </summary>
        private ProfileScreenTypeGroup m_oProfileScreenTypeGroupControlScreen;
        /// <summary>
        /// Weak references let objects be tracked without keeping them alive. CheckWeakReferences
        /// shows which ones are still referenced.
        /// </summary>
        private List<WeakReference> m_oWeakReferences = new List<WeakReference>();
        /// <summary>
        /// Windows Forms needs a single-threaded apartment. A startup exception is shown in a
        /// message box and then rethrown, so the process still fails with the original exception.
        /// </summary>
        [STAThread]
        public static void Main()
        {
            try
            {
                BaseScoreboard.MainCore<WrestlingScoreboardStandard>();
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.ToString());
                throw;
            }
        }

        /// <summary>
        /// Dead entries are pruned on every registration, so the list grows only with objects that
        /// are still alive.
        /// </summary>
        internal void RegisterWeakReference(object TheObject)
        {
            RemoveDeadWeakReferences();
            m_oWeakReferences.Add(new WeakReference(TheObject));
        }

        /// <summary>
        /// Collected first and removed afterwards, because removing from m_oWeakReferences inside
        /// its own foreach would throw an InvalidOperationException.
        /// </summary>
        private void RemoveDeadWeakReferences()
        {
            List<WeakReference> oDeadWeakReferences = new List<WeakReference>();
            foreach (WeakReference oWeakReference in m_oWeakReferences)
            {
                if (!oWeakReference.IsAlive)
                {
                    oDeadWeakReferences.Add(oWeakReference);
                }
            }

            foreach (WeakReference oDeadWeakReference in oDeadWeakReferences)
            {
                m_oWeakReferences.Remove(oDeadWeakReference);
            }
        }

        /// <summary>
        /// Forces a full collection so unreachable registered objects are reclaimed before pruning.
        /// Any entries left afterwards point to objects that something still references.
        /// </summary>
        internal void CheckWeakReferences()
        {
            GC.Collect();
            RemoveDeadWeakReferences();
        }

        public override string ProgramName
        {
            get
            {
                return "Wrestling Scoreboard Standard v3";
            }
        }

        /// <summary>
        /// Options are saved before acting on the intro's result. Exit closes the scoreboard; any
        /// other reason runs PostIntroLaunch, and a false result closes it too.
        /// </summary>
        private void LaunchAfterIntro(ScoreboardIntro.ScoreboardIntro.IntroCloseReasonEnum CloseReason)
        {
            m_oOptionsStorage.Save();
            switch (CloseReason)
            {
                case ScoreboardIntro.ScoreboardIntro.IntroCloseReasonEnum.Exit:
                    {
                        DoCloseScoreboardProcess();
                        break;
                    }

                default:
                    {
                        if (!PostIntroLaunch())
                        {
                            DoCloseScoreboardProcess();
                        }

                        break;
                    }
            }
        }

        /// <summary>
        /// The open options form is closed first. In standalone mode the save-state timer is
        /// stopped before the final save so no tick runs after it, and state is written only if it
        /// was loaded.
        /// </summary>
        protected override void CloseScoreboard()
        {
            if (m_oOptionsForm != null)
            {
                m_oOptionsForm.Close();
            }

            m_oInteractiveOptionsStorage.Save();
            if (LaunchMode == LaunchModeEnum.Standalone)
            {
                m_oSaveStateTimer.Stop();
                if (m_LoadedState)
                {
                    StateSave();
                }
            }

            base.CloseScoreboard();
        }

        internal ScoreboardOptions Options
        {
            get
            {
                return m_oOptions;
            }
        }

        internal InteractiveOptions InteractiveOptions
        {
            get
            {
                return m_oInteractiveOptions;
            }
        }

        internal void InteractiveOptionsSave()
        {
            m_oInteractiveOptionsStorage.Save();
        }

        internal void ShowOptions(FormWrapper owner)
        {
            ShowOptions(owner, frmOptions.OptionsTabEnum.None);
        }

        internal void ShowOptions(FormWrapper owner, frmOptions.OptionsTabEnum TabToShow)
        {
            ShowOptions(owner, new ShowOptionsInfo { NeedToShowOptions = true, TabToShow = TabToShow });
        }

        /// <summary>
        /// A null info or NeedToShowOptions false does nothing. An already open form is switched to
        /// the requested tab, restored, centred and activated. Otherwise a new form edits a copy of
        /// the options: the first callback applies that copy while the form stays open, and the
        /// second runs on close, applies it only for OK, removes unused imported files and releases
        /// the form.
        /// </summary>
        internal void ShowOptions(FormWrapper owner, ShowOptionsInfo TheShowOptionsInfo)
        {
            if (TheShowOptionsInfo == null)
            {
                return;
            }

            if (!TheShowOptionsInfo.NeedToShowOptions)
            {
                return;
            }

            if (m_oOptionsForm != null)
            {
                frmOptions oOpenForm = m_oOptionsForm;
                ShowOptionsDoActionsBeforeShow(TheShowOptionsInfo);
                oOpenForm.WindowState = FormWindowState.Normal;
                oOpenForm.CenterInOwner(owner);
                oOpenForm.Activate();
                oOpenForm.DoPostShowActions(TheShowOptionsInfo);
                return;
            }

            // Working on a copy leaves m_oOptions unchanged if the user cancels. Local file paths
            // are filled in on the copy only.
            ScoreboardOptions Result = new ScoreboardOptions();
            Result.Copy(m_oOptions);
            PopulateLocalFilePathsForOptions(Result);
            m_oOptionsForm = new frmOptions();
            frmOptions oNewForm = m_oOptionsForm;
            oNewForm.Options = Result;
            oNewForm.NonSavedOptions = BuildNonSavedOptions();
            oNewForm.Scoreboard = this;
            ShowOptionsDoActionsBeforeShow(TheShowOptionsInfo);
            oNewForm.ShowAndExecute(owner, () => ApplyOptionsFromOptionsScreen(Result), () =>
            {
                if (m_oOptionsForm.DialogResult == DialogResult.OK)
                {
                    ApplyOptionsFromOptionsScreen(Result);
                }

                // Runs on every close, OK or not, so files imported during a cancelled session are
                // removed too when no option points to them.
                DeleteUnusedImportedFiles();
                m_oOptionsForm.Dispose();
                m_oOptionsForm = null;
            });
            oNewForm.DoPostShowActions(TheShowOptionsInfo);
        }

        /// <summary>
        /// Null info leaves the form on its current tab.
        /// </summary>
        private void ShowOptionsDoActionsBeforeShow(ShowOptionsInfo TheShowOptionsInfo)
        {
            if (TheShowOptionsInfo == null)
            {
                return;
            }

            m_oOptionsForm.SwitchToTab(TheShowOptionsInfo.TabToShow);
        }

        private NonSavedOptions BuildNonSavedOptions()
        {
            return new NonSavedOptions();
        }

        private void ApplyNonSavedOptions(NonSavedOptions TheOptions)
        {
        }

        /// <summary>
        /// The copy into m_oOptions comes first, so the profile save and SaveAndApplyOptions both
        /// work on the edited values.
        /// </summary>
        private void ApplyOptionsFromOptionsScreen(ScoreboardOptions OptionsScreenOptions)
        {
            m_oOptions.Copy(OptionsScreenOptions);
            ApplyNonSavedOptions(m_oOptionsForm.NonSavedOptions);
            SaveProfile();
            SaveAndApplyOptions();
        }

        /// <summary>
        /// While changes are queued, only the need is recorded and the QueueChanges setter saves
        /// later. For example, disabling two licensed features inside one queued block gives a
        /// single save and broadcast instead of two.
        /// </summary>
        internal void SaveAndApplyOptions()
        {
            if (m_QueueChanges)
            {
                m_NeedSaveAndApplyOptions = true;
                return;
            }

            m_NeedSaveAndApplyOptions = false;
            m_oOptionsStorage.Save();
            ScoreboardOptionsChangedByScoreboard();
        }

        /// <summary>
        /// Deletes imported files that no option points to anymore. For example, with imported
        /// files A and B and options that reference only A, B is deleted and removed from the list.
        /// If a deletion fails with anything other than FileNotFoundException, the path stays
        /// listed and is tried again on a later cleanup. Empty option paths are skipped, so they
        /// never match an imported entry.
        /// </summary>
        private void DeleteUnusedImportedFiles()
        {
            Dictionary<string, bool> oImportedFilesToCheck = new Dictionary<string, bool>();
            Dictionary<string, bool> oOptionsWithDeletedImportedFiles = new Dictionary<string, bool>();
            if (m_oInteractiveOptions.ImportedFiles.Count == 0)
            {
                return;
            }

            foreach (StringOption FilePath in m_oInteractiveOptions.ImportedFiles)
            {
                oImportedFilesToCheck[FilePath.Value] = true;
            }

            List<FileOption> oAllFilesInOptions = FileOption.GetFilesFromOptionsStructure(m_oOptions);
            foreach (FileOption FilePath in oAllFilesInOptions)
            {
                if (String.IsNullOrEmpty(FilePath.Value))
                {
                    // Skip the empty path.
                    continue;
                }

                oImportedFilesToCheck.Remove(FilePath.Value);
            }

            if (oImportedFilesToCheck.Count == 0)
            {
                return;
            }

            foreach (string oOldFilePath in oImportedFilesToCheck.Keys)
            {
                try
                {
                    My.MyProject.Computer.FileSystem.DeleteFile(oOldFilePath);
                }
                catch (FileNotFoundException ex)
                {
                    // Continue.
                }
                catch (Exception ex)
                {
                    // Ignore the deleted file.  At this point, all the settings are already updated.
                    continue;
                }

                // Only remove the settings if the actual file deletion worked or the file was previously deleted.
                oOptionsWithDeletedImportedFiles[oOldFilePath] = true;
            }

            // Walks backwards so RemoveAt does not shift entries that have not been visited yet.
            for (int i = m_oInteractiveOptions.ImportedFiles.Count - 1; i >= 0; i--)
            {
                string OldFilePath = m_oInteractiveOptions.ImportedFiles[i].Value;
                if (oOptionsWithDeletedImportedFiles.ContainsKey(OldFilePath))
                {
                    m_oInteractiveOptions.ImportedFiles.RemoveAt(i);
                }
            }

            m_oInteractiveOptionsStorage.Save();
        }

        internal void ShowHelp(FormWrapper owner)
        {
            m_oHelp.Show(owner, true);
        }

        internal bool CanUpgradeOptionsFromPreviousVersion()
        {
            return m_oOptionsUpgradePrompt.CanUpgradeFromPreviousVersion();
        }

        internal IOptionsUpgrader PromptToUpgradeOptions(OptionsUpgradePrompt.UpgradeModeEnum UpgradeMode, IWin32Window owner)
        {
            return (IOptionsUpgrader)m_oOptionsUpgradePrompt.PromptToUpgrade(UpgradeMode, owner);
        }

        /// <summary>
        /// All three clocks tick on every timer tick, whichever one is shown as the main clock.
        /// </summary>
        private void m_oClockTimer_Tick(NetworkTimer sender)
        {
            m_oPeriodTime.Tick();
            m_oTimeoutTime.Tick();
            m_oTimeOfDay.Tick();
        }

        /// <summary>
        /// Does nothing unless the period clock is the main clock. Counting up resets to zero;
        /// counting down resets to the current period's length, so in period 2 the clock goes back
        /// to TimePeriodLength2.
        /// </summary>
        [NetworkAction]
        public void PeriodTimeReset()
        {
            if (m_oActionSender.SendActionForCaller())
            {
                return;
            }

            if (!m_oCanResetMainClock.Value)
            {
                return;
            }

            if (m_oOptions.PeriodClockDirection.Value == TimeKeeper.CountDirectionEnum.Up)
            {
                m_oPeriodTime.CurrentTime = TimeSpan.Zero;
            }
            else
            {
                m_oPeriodTime.CurrentTime = GetCurrentPeriodLength();
            }
        }

        /// <summary>
        /// Switches back to the period clock first, because reset requires the main clock source to
        /// be PeriodTime. Without this, a reset during a timeout or while time of day is shown
        /// would be ignored.
        /// </summary>
        [NetworkAction]
        public void PeriodTimeResetForce()
        {
            if (m_oActionSender.SendActionForCaller())
            {
                return;
            }

            ShowPeriodTime();
            PeriodTimeReset();
        }

        /// <summary>
        /// Periods 1 to 8 map to lengths 1 to 8; any other value, including 0, negative numbers and
        /// 9 or more, uses TimePeriodLength9. For example, period 3 gives case 2 and
        /// TimePeriodLength3, and period 12 gives TimePeriodLength9.
        /// </summary>
        private TimeSpan GetCurrentPeriodLength()
        {
            long oPeriod = m_oPeriod.Value;
            if (oPeriod <= 8 && oPeriod >= 1)
            {
                switch (oPeriod - 1)
                {
                    case 0:
                        {
                            return m_oOptions.TimePeriodLength1.Value;
                        }

                    case 1:
                        {
                            return m_oOptions.TimePeriodLength2.Value;
                        }

                    case 2:
                        {
                            return m_oOptions.TimePeriodLength3.Value;
                        }

                    case 3:
                        {
                            return m_oOptions.TimePeriodLength4.Value;
                        }

                    case 4:
                        {
                            return m_oOptions.TimePeriodLength5.Value;
                        }

                    case 5:
                        {
                            return m_oOptions.TimePeriodLength6.Value;
                        }

                    case 6:
                        {
                            return m_oOptions.TimePeriodLength7.Value;
                        }

                    case 7:
                        {
                            return m_oOptions.TimePeriodLength8.Value;
                        }
                }
            }

            return m_oOptions.TimePeriodLength9.Value;
        }

        /// <summary>
        /// Whether the period clock can change its running state affects only the three start/stop
        /// permissions.
        /// </summary>
        private void m_oPeriodTime_CanChangeRunningChanged(Clock source, bool NewCanChangeRunning)
        {
            m_oCanStartStopMainClock.Update();
            m_oCanStartMainClock.Update();
            m_oCanStopMainClock.Update();
        }

        /// <summary>
        /// The sound plays only if the clock was running when it reached its target.
        /// </summary>
        private void m_oPeriodTime_CountToTimeReached(Clock source, TimeSpan NewTime, TimeKeeper.CountDirectionEnum TheClockDirection, bool WasRunning)
        {
            if (!WasRunning)
            {
                return;
            }

            m_oSoundEndOfPeriod.PlayOnce();
        }

        private void m_oPeriodTime_ExternalClearTime(Clock sender, ref bool Cancel)
        {
            // Do not allow clearing the clock because that would prevent the PeriodTimeFormatter from updating.
            Cancel = true;
        }

        /// <summary>
        /// When changes are permitted, Cancel and the amount are left as passed, so the change goes
        /// through unchanged.
        /// </summary>
        private void m_oPeriodTime_ExternalChangeTime(Clock sender, ref TimeSpan TheChangeAmount, ref bool Cancel)
        {
            if (!m_oCanSetMainClock.Value)
            {
                // This should have been blocked by the controller, but could happen on the control screen.
                // Nobody should be allowed to change the clock while the clock isn't the main clock.
                Cancel = true;
                return;
            }
        }

        private void m_oPeriodTime_ExternalSetTime(Clock sender, ref TimeSpan NewTime, ref bool Cancel)
        {
            if (!m_oCanSetMainClock.Value)
            {
                // This should have been blocked by the controller, but could happen on the control screen.
                // Nobody should be allowed to change the clock while the clock isn't the main clock.
                Cancel = true;
                return;
            }
        }

        private void m_oPeriodTime_ExternalToggleRunning(Clock sender, ref bool Cancel)
        {
            if (!m_oCanStartStopMainClock.Value)
            {
                // This should have been blocked by the controller, but could happen on the control screen.
                // Nobody should be allowed to start or stop the wrestling period clock while the period clock isn't the
                // main clock.
                Cancel = true;
                return;
            }
        }

        /// <summary>
        /// The running state decides whether start or stop is allowed, and a running period clock
        /// blocks switching to time of day.
        /// </summary>
        private void m_oPeriodTime_RunningChanged(Clock source, bool NewRunning)
        {
            m_oCanStartMainClock.Update();
            m_oCanStopMainClock.Update();
            m_oCanToggleTimeOfDay.Update();
        }

        /// <summary>
        /// Screens get read-only views and external controllers here, never the clock objects
        /// themselves.
        /// </summary>
        public ClockReadOnly PeriodTime
        {
            get
            {
                return m_oPeriodTime.AsReadOnly();
            }
        }

        public StringReadOnly PeriodTimeFormatted
        {
            get
            {
                return m_oPeriodTimeFormatter.AsReadOnly();
            }
        }

        public Clock.ExternalController PeriodTimeController
        {
            get
            {
                return m_oPeriodTime.GetExternalController();
            }
        }

        public ClockReadOnly TimeoutTime
        {
            get
            {
                return m_oTimeoutTime.AsReadOnly();
            }
        }

        public StringReadOnly TimeoutTimeFormatted
        {
            get
            {
                return m_oTimeoutTimeFormatter.AsReadOnly();
            }
        }

        public ReadOnlyGeneric<TimeoutTypeEnum> TimeoutType
        {
            get
            {
                return m_oTimeoutType.AsReadOnly();
            }
        }

        public void Timeout1Toggle()
        {
            TimeoutToggle(TimeoutTypeEnum.Timeout1);
        }

        public void Timeout2Toggle()
        {
            TimeoutToggle(TimeoutTypeEnum.Timeout2);
        }

        /// <summary>
        /// The timeout type is sent with the action so the receiving instance toggles the same
        /// timeout. For example, pressing timeout 1 while the period runs stops the period, loads
        /// TimeTimeout1, remembers PeriodTime, shows the timeout clock and starts it. Pressing
        /// timeout 1 again ends it through TimeoutStop. Pressing timeout 2 during timeout 1
        /// restarts with the TimeTimeout2 length.
        /// </summary>
        [NetworkAction]
        private void TimeoutToggle(TimeoutTypeEnum TimeoutType)
        {
            if (m_oActionSender.SendActionForCaller(TimeoutType))
            {
                return;
            }

            if (m_oMainClockSource.Value != MainClockSourceEnum.Timeout || m_oTimeoutType.Value != TimeoutType)
            {
                // Clocks can be running at this point that need to be stopped.
                // Example: The timeout button is pressed when period time is running.
                AllClocksSetRunning(false);
                switch (TimeoutType)
                {
                    case TimeoutTypeEnum.Timeout1:
                        {
                            m_oTimeoutTime.CurrentTime = m_oOptions.TimeTimeout1.Value;
                            break;
                        }

                    case TimeoutTypeEnum.Timeout2:
                        {
                            m_oTimeoutTime.CurrentTime = m_oOptions.TimeTimeout2.Value;
                            break;
                        }
                }

                // Skipped when switching from one timeout to the other, so the remembered source
                // is not overwritten with Timeout and the original clock can still be restored.
                if (m_oMainClockSource.Value != MainClockSourceEnum.Timeout)
                {
                    m_oMainClockPreviousSource.Value = m_oMainClockSource.Value;
                    m_oMainClockSource.Value = MainClockSourceEnum.Timeout;
                }

                m_oTimeoutType.Value = TimeoutType;
                m_oTimeoutTime.Running = true;
            }
            else
            {
                TimeoutStop();
            }
        }

        /// <summary>
        /// Does nothing unless a timeout is showing. Otherwise it stops the timeout clock, restores
        /// the remembered source, clears the type and zeroes the time, so the next timeout starts
        /// from a loaded length.
        /// </summary>
        private void TimeoutStop()
        {
            if (m_oMainClockSource.Value != MainClockSourceEnum.Timeout)
            {
                // Not active at the moment.
                return;
            }

            m_oTimeoutTime.Running = false;
            m_oMainClockSource.Value = m_oMainClockPreviousSource.Value;
            m_oTimeoutType.Value = TimeoutTypeEnum.None;
            m_oTimeoutTime.CurrentTime = TimeSpan.Zero;
        }

        /// <summary>
        /// A stopped timeout clock reaching its target does not end the timeout; only a running one
        /// plays the sound and restores the main clock.
        /// </summary>
        private void m_oTimeoutTime_CountToTimeReached(Clock source, TimeSpan NewTime, TimeKeeper.CountDirectionEnum TheClockDirection, bool WasRunning)
        {
            if (!WasRunning)
            {
                return;
            }

            m_oSoundEndOfTimeout.PlayOnce();
            TimeoutStop();
        }

        /// <summary>
        /// Only the period clock is affected, and only while start/stop is allowed. During a
        /// timeout or while time of day is shown this does nothing.
        /// </summary>
        private void AllClocksSetRunning(bool Running)
        {
            if (m_oCanStartStopMainClock.Value)
            {
                m_oPeriodTime.Running = Running;
            }
        }

        /// <summary>
        /// Switches between time of day and the period clock. It is refused during a timeout or
        /// while the period clock runs.
        /// </summary>
        [NetworkAction]
        public void ToggleTimeOfDay()
        {
            if (m_oActionSender.SendActionForCaller())
            {
                return;
            }

            if (!m_oCanToggleTimeOfDay.Value)
            {
                return;
            }

            if (m_oMainClockSource.Value == MainClockSourceEnum.TimeOfDay)
            {
                m_oMainClockSource.Value = MainClockSourceEnum.PeriodTime;
            }
            else
            {
                m_oMainClockSource.Value = MainClockSourceEnum.TimeOfDay;
            }
        }

        public StringReadOnly TimeOfDay
        {
            get
            {
                return m_oTimeOfDay.AsReadOnly();
            }
        }

        public ReadOnlyGeneric<bool> CanToggleTimeOfDay
        {
            get
            {
                return m_oCanToggleTimeOfDay.AsReadOnly();
            }
        }

        /// <summary>
        /// For example, a running period clock or an active timeout gives false; a stopped period
        /// clock or time of day gives true.
        /// </summary>
        private void m_oCanToggleTimeOfDay_UpdateNeeded(DependentSingleValueGeneric<bool> sender)
        {
            sender.Value = !(m_oMainClockSource.Value == MainClockSourceEnum.Timeout || m_oPeriodTime.Running);
        }

        public ReadOnlyGeneric<MainClockSourceEnum> MainClockSource
        {
            get
            {
                return m_oMainClockSource.AsReadOnly();
            }
        }

        /// <summary>
        /// A source change affects every permission, so all six are recomputed.
        /// </summary>
        private void m_oMainClockSource_DataChanged(ISourceGeneric<MainClockSourceEnum> sender, MainClockSourceEnum NewData)
        {
            m_oCanStartStopMainClock.Update();
            m_oCanStartMainClock.Update();
            m_oCanStopMainClock.Update();
            m_oCanSetMainClock.Update();
            m_oCanResetMainClock.Update();
            m_oCanToggleTimeOfDay.Update();
        }

        public ReadOnlyGeneric<bool> CanStartStopMainClock
        {
            get
            {
                return m_oCanStartStopMainClock.AsReadOnly();
            }
        }

        /// <summary>
        /// True only when the period clock is the main clock and it may change its running state.
        /// </summary>
        private void m_oCanStartStopMainClock_UpdateNeeded(DependentSingleValueGeneric<bool> sender)
        {
            sender.Value = !(m_oMainClockSource.Value != MainClockSourceEnum.PeriodTime || !m_oPeriodTime.CanChangeRunning);
        }

        public ReadOnlyGeneric<bool> CanStartMainClock
        {
            get
            {
                return m_oCanStartMainClock.AsReadOnly();
            }
        }

        /// <summary>
        /// Start and stop add the running state to the start/stop rule, so at most one of the two
        /// is true at any time.
        /// </summary>
        private void m_oCanStartMainClock_UpdateNeeded(DependentSingleValueGeneric<bool> sender)
        {
            sender.Value = !(m_oMainClockSource.Value != MainClockSourceEnum.PeriodTime || !m_oPeriodTime.CanChangeRunning || m_oPeriodTime.Running);
        }

        public ReadOnlyGeneric<bool> CanStopMainClock
        {
            get
            {
                return m_oCanStopMainClock.AsReadOnly();
            }
        }

        private void m_oCanStopMainClock_UpdateNeeded(DependentSingleValueGeneric<bool> sender)
        {
            sender.Value = !(m_oMainClockSource.Value != MainClockSourceEnum.PeriodTime || !m_oPeriodTime.CanChangeRunning || !m_oPeriodTime.Running);
        }

        public ReadOnlyGeneric<bool> CanSetMainClock
        {
            get
            {
                return m_oCanSetMainClock.AsReadOnly();
            }
        }

        /// <summary>
        /// Setting and resetting depend only on the period clock being the main clock, not on
        /// whether it is running.
        /// </summary>
        private void m_oCanSetMainClock_UpdateNeeded(DependentSingleValueGeneric<bool> sender)
        {
            sender.Value = m_oMainClockSource.Value == MainClockSourceEnum.PeriodTime;
        }

        public ReadOnlyGeneric<bool> CanResetMainClock
        {
            get
            {
                return m_oCanResetMainClock.AsReadOnly();
            }
        }

        private void m_oCanResetMainClock_UpdateNeeded(DependentSingleValueGeneric<bool> sender)
        {
            sender.Value = m_oMainClockSource.Value == MainClockSourceEnum.PeriodTime;
        }

        /// <summary>
        /// Controllers give screens and the web remote write access to the numbers; the formatted
        /// views are read-only strings.
        /// </summary>
        internal NumberContainer.ExternalController Team1PlayerScoreController
        {
            get
            {
                return m_oTeam1PlayerScore.GetExternalController();
            }
        }

        public StringReadOnly Team1PlayerScoreFormatted
        {
            get
            {
                return m_oTeam1PlayerScoreFormatter.AsReadOnly();
            }
        }

        internal NumberContainer.ExternalController MatchNumberController
        {
            get
            {
                return m_oMatchNumber.GetExternalController();
            }
        }

        public StringReadOnly MatchNumberFormatted
        {
            get
            {
                return m_oMatchNumberFormatter.AsReadOnly();
            }
        }

        public NumberContainer.ExternalController Team1TeamScoreController
        {
            get
            {
                return m_oTeam1TeamScore.GetExternalController();
            }
        }

        public StringReadOnly Team1TeamScoreFormatted
        {
            get
            {
                return m_oTeam1TeamScoreFormatter.AsReadOnly();
            }
        }

        internal NumberContainer.ExternalController Team2PlayerScoreController
        {
            get
            {
                return m_oTeam2PlayerScore.GetExternalController();
            }
        }

        public StringReadOnly Team2PlayerScoreFormatted
        {
            get
            {
                return m_oTeam2PlayerScoreFormatter.AsReadOnly();
            }
        }

        internal NumberContainer.ExternalController WeightController
        {
            get
            {
                return m_oWeight.GetExternalController();
            }
        }

        public StringReadOnly WeightFormatted
        {
            get
            {
                return m_oWeightFormatter.AsReadOnly();
            }
        }

        public NumberContainer.ExternalController Team2TeamScoreController
        {
            get
            {
                return m_oTeam2TeamScore.GetExternalController();
            }
        }

        public StringReadOnly Team2TeamScoreFormatted
        {
            get
            {
                return m_oTeam2TeamScoreFormatter.AsReadOnly();
            }
        }

        public NumberContainer.ExternalController PeriodController
        {
            get
            {
                return m_oPeriod.GetExternalController();
            }
        }

        public StringReadOnly PeriodFormatted
        {
            get
            {
                return m_oPeriodFormatter.AsReadOnly();
            }
        }

        /// <summary>
        /// A buzzer that is already looping is left alone, so a repeated start does not restart the
        /// sound.
        /// </summary>
        [NetworkAction]
        public void SoundBuzzerStart()
        {
            if (m_oActionSender.SendActionForCaller())
            {
                return;
            }

            if (!m_oSoundBuzzer.IsLooping)
            {
                m_oSoundBuzzer.PlayLooping();
            }
        }

        [NetworkAction]
        public void SoundBuzzerStop()
        {
            if (m_oActionSender.SendActionForCaller())
            {
                return;
            }

            m_oSoundBuzzer.StopPlaying();
        }

        [NetworkAction]
        public void BuzzerToggle()
        {
            if (m_oActionSender.SendActionForCaller())
            {
                return;
            }

            if (m_oSoundBuzzer.IsLooping)
            {
                SoundBuzzerStop();
            }
            else
            {
                SoundBuzzerStart();
            }
        }

        public VideoPlayer.ExternalController VideoPlayerController
        {
            get
            {
                return m_oVideoPlayer.GetExternalController();
            }
        }

        /// <summary>
        /// Queued videos are refused while videos are disabled in the options.
        /// </summary>
        private void m_oVideoPlayer_ExternalTriggerQueue(VideoPlayer sender, VideoPlayerOptionVideoQueue TheQueue, ref bool Cancel)
        {
            if (!m_oOptions.VideosEnabled.Value)
            {
                Cancel = true;
            }
        }

        private void m_oVideoPlayer_PlaybackEnded(VideoPlayer sender)
        {
            m_oCanShowScoreboard.Update();
        }

        private void m_oVideoPlayer_PlaybackStarted(VideoPlayer sender)
        {
            m_oCanShowScoreboard.Update();
        }

        public ReadOnlyGeneric<bool> CanShowScoreboard
        {
            get
            {
                return m_oCanShowScoreboard.AsReadOnly();
            }
        }

        /// <summary>
        /// Recomputed on playback start and end.
        /// </summary>
        private void m_oCanShowScoreboard_UpdateNeeded(DependentSingleValueGeneric<bool> sender)
        {
            sender.Value = m_oVideoPlayer.IsPlaying;
        }

        [NetworkAction]
        public void ShowScoreboard()
        {
            if (m_oActionSender.SendActionForCaller())
            {
                return;
            }

            // Showing the scoreboard means stopping any video playback.
            m_oVideoPlayer.StopPlayback();
        }

        internal ReadOnlyGeneric<string> CreatedBy
        {
            get
            {
                return m_oCreatedBy.AsReadOnly();
            }
        }

        /// <summary>
        /// Takes a snapshot from the saver and writes it through the state storage.
        /// </summary>
        private void StateSave()
        {
            ScoreboardStateMain oState = m_oScoreboardStateSaver.SaveScoreboardState();
            m_oScoreboardStateStorage.SaveOptions(oState);
        }

        /// <summary>
        /// After loading, a main clock source of Timeout is ended by TimeoutStop, so a session
        /// never resumes inside a timeout.
        /// </summary>
        private void StateLoad()
        {
            ScoreboardStateMain oState = new ScoreboardStateMain(m_oScoreboardStateSaver);
            m_oScoreboardStateStorage.LoadOptions(oState);
            m_oScoreboardStateSaver.LoadScoreboardState(oState);
            TimeoutStop();
        }

        /// <summary>
        /// The order matters: playback stops, the period clock becomes the main clock so the reset
        /// is permitted, match scores go to zero, and the period is set to 1 before the reset so
        /// the clock gets period 1's length. Team scores, match number and weight are left
        /// unchanged.
        /// </summary>
        [NetworkAction]
        public void NewMatch()
        {
            if (m_oActionSender.SendActionForCaller())
            {
                return;
            }

            ShowScoreboard();
            ShowPeriodTime();
            m_oTeam1PlayerScore.Value = 0;
            m_oTeam2PlayerScore.Value = 0;
            m_oPeriod.Value = 1;
            PeriodTimeReset();
        }

        /// <summary>
        /// Same as NewMatch, and additionally both team scores are set to zero.
        /// </summary>
        [NetworkAction]
        public void NewMatchWithTeamReset()
        {
            if (m_oActionSender.SendActionForCaller())
            {
                return;
            }

            NewMatch();
            m_oTeam1TeamScore.Value = 0;
            m_oTeam2TeamScore.Value = 0;
        }

        /// <summary>
        /// Ends any timeout first. If time of day is then showing, the toggle switches back to the
        /// period clock.
        /// </summary>
        [NetworkAction]
        public void ShowPeriodTime()
        {
            TimeoutStop();
            if (m_oMainClockSource.Value == MainClockSourceEnum.TimeOfDay)
            {
                ToggleTimeOfDay();
            }
        }

        public NoticeLogger NoticeLogger
        {
            get
            {
                return m_oNoticeLogger;
            }
        }

        /// <summary>
        /// With a ProgramNameRegistry of X, the options end up under Software\VB and VBA Program
        /// Settings\X\Options in the current user's registry.
        /// </summary>
        private string ProgramRegistryKeyPath
        {
            get
            {
                return REGISTRY_KEY_PATH_BASE + @"\" + ProgramNameRegistry;
            }
        }

        protected override Microsoft.Win32.RegistryKey ProfileRegistryParentKey
        {
            get
            {
                return My.MyProject.Computer.Registry.CurrentUser;
            }
        }

        private string OptionsRegistryKeyPath
        {
            get
            {
                return ProgramRegistryKeyPath + @"\Options";
            }
        }

        private string InteractiveOptionsRegistryKeyPath
        {
            get
            {
                return ProgramRegistryKeyPath + @"\InteractiveOptions";
            }
        }

        protected override string ProfileRegistryKeyPath
        {
            get
            {
                return ProgramRegistryKeyPath + @"\Profile";
            }
        }

        /// <summary>
        /// Imported files are kept under local application data, then the company name, then the
        /// product name, in an Imported Files folder.
        /// </summary>
        internal string ProgramDataFolder
        {
            get
            {
                return Path.Combine(Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), Application.CompanyName), Application.ProductName), "Imported Files");
            }
        }

        internal RegMain RegistrationMain
        {
            get
            {
                return m_oRegistrationMain;
            }
        }

        internal RegMain.FeatureStateReturn RegistrationFeatureEnable(LicensedFeatureTypeEnum FeatureType)
        {
            return RegistrationFeatureEnable(FeatureType, null);
        }

        /// <summary>
        /// Feature types with no entry in m_oLicensedFeatures are enabled without asking RegMain.
        /// For listed types, the name is passed by reference to FeatureEnable.
        /// </summary>
        internal RegMain.FeatureStateReturn RegistrationFeatureEnable(LicensedFeatureTypeEnum FeatureType, IWin32Window owner)
        {
            LicensedFeature oLicensedFeature = m_oLicensedFeatures.Find(LicensedFeature => LicensedFeature.Type == FeatureType);
            if (oLicensedFeature == null)
            {
                return RegMain.FeatureStateReturn.Enable;
            }

            string sFeatureName = oLicensedFeature.Name;
            return m_oRegistrationMain.FeatureEnable(oLicensedFeature.RequiredProgramCode, ref sFeatureName, owner);
        }

        /// <summary>
        /// The control screen group is stored in a field so later code can recognise it by
        /// reference; the display group offers a landscape and a portrait screen.
        /// </summary>
        protected override ProfileScreenTypeGroupList GetProfileScreenTypeGroups()
        {
            m_oProfileScreenTypeGroupControlScreen = new ProfileScreenTypeGroup
            (
                "Control Screen",
                "Operator screen for entering scoreboard information.",
                new ProfileScreenType(SCREEN_TYPE_ID_CONTROL, "Default", typeof(frmControlScreen))
            );
            ProfileScreenTypeGroup[] oProfileScreenTypeGroups =
            {
                new ProfileScreenTypeGroup
                (
                    "Display Screen",
                    "Displays the scoreboard to spectators.",
                    new ProfileScreenType(SCREEN_TYPE_ID_DISPLAY_LANDSCAPE, "Landscape", typeof(frmDisplayScreenLandscape)),
                    new ProfileScreenType(SCREEN_TYPE_ID_DISPLAY_PORTRAIT, "Portrait", typeof(frmDisplayScreenPortrait))
                ),
                m_oProfileScreenTypeGroupControlScreen
            };
            return new ProfileScreenTypeGroupList(oProfileScreenTypeGroups);
        }

        /// <summary>
        /// The default profile opens one control screen and one landscape display screen.
        /// </summary>
        protected override string[] GetProfileScreenTypeGroupIdsForDefaultProfile()
        {
            string[] Result =
            {
                SCREEN_TYPE_ID_CONTROL,
                SCREEN_TYPE_ID_DISPLAY_LANDSCAPE
            };
            return Result;
        }

        /// <summary>
        /// Local changes are applied and then sent on; changes received from the network only go
        /// through ScoreboardOptionsChanged, so they are not sent back.
        /// </summary>
        private void ScoreboardOptionsChangedByScoreboard()
        {
            ScoreboardOptionsChanged();
            ScoreboardOptionsSend();
        }

        protected override IBaseOptionStructure ScoreboardOptions
        {
            get
            {
                return m_oOptions;
            }
        }

        protected override void ScoreboardOptionsReceived()
        {
            ScoreboardOptionsChanged();
        }

        /// <summary>
        /// Pushes the sub-options to the logger, the data output and the video player, and stops
        /// playback if videos are now disabled. It then copies the names and the clock direction,
        /// refreshes the count-up target, and picks a formatter setting for each count direction
        /// before raising OptionsChanged.
        /// </summary>
        private void ScoreboardOptionsChanged()
        {
            m_oNoticeLogger.Options = m_oOptions.NoticeLogger;
            m_oDataOutput.Options = m_oOptions.DataOutput;
            m_oVideoPlayer.Options = m_oOptions.VideoPlayer;
            m_oVideoPlayerTokenContent.VideoPlayerOptions = m_oOptions.VideoPlayer;
            if (!m_oOptions.VideosEnabled.Value)
            {
                m_oVideoPlayer.StopPlayback();
            }

            m_oTeam1Name.Value = m_oOptions.Team1.Name.Value;
            m_oTeam2Name.Value = m_oOptions.Team2.Name.Value;
            m_oTeam1WrestlerName.Value = m_oOptions.TextTeam1Player.Value;
            m_oTeam2WrestlerName.Value = m_oOptions.TextTeam2Player.Value;
            m_oPeriodTime.CountDirection = m_oOptions.PeriodClockDirection.Value;

            UpdatePeriodTimeCountUpToTime();
            if (m_oOptions.PeriodClockDirection.Value == TimeKeeper.CountDirectionEnum.Up)
            {
                m_oPeriodTimeFormatter.Formatter = new TimeFormatterMinutesSecondsDecimals(2, 0);
            }
            else
            {
                m_oPeriodTimeFormatter.Formatter = new TimeFormatterMinutesSecondsDecimals(2, 1);
            }

            OptionsChanged?.Invoke(this);
        }

        /// <summary>
        /// Builds the wrestling data for the data output, with team 1 as home and team 2 as guest.
        /// Scores, match number, weight, clock and period come from the same formatted strings the
        /// screens show, and the clock also carries whether the period clock is running.
        /// </summary>
        private void m_oDataOutput_SportzcastDataNeeded(DataOutput sender, DataOutput.SportzcastDataNeededInfo EventInfo)
        {
            var oData = new Sportzcast.SportzcastScoreboardDataWrestling();
            oData.SetHomeTeamName(m_oOptions.Team1.Name.Value);
            oData.SetHomeScore(m_oTeam1TeamScoreFormatter.Data);
            oData.SetHomeMatchScore(m_oTeam1PlayerScoreFormatter.Data);
            oData.SetGuestTeamName(m_oOptions.Team2.Name.Value);
            oData.SetGuestScore(m_oTeam2TeamScoreFormatter.Data);
            oData.SetGuestMatchScore(m_oTeam2PlayerScoreFormatter.Data);
            oData.SetMatchNumber(m_oMatchNumberFormatter.Data);
            oData.SetWeightClass(m_oWeightFormatter.Data);

            oData.SetClock(m_oPeriodTimeFormatter.Data, m_oPeriodTime.Running);
            oData.SetPeriod(m_oPeriodFormatter.Data);

            EventInfo.Data = oData;
        }

        public HttpRemoteServerManager WebRemoteServerManager
        {
            get
            {
                return m_oWebRemoteServerManager;
            }
        }

        private void m_oWebRemoteServerManager_SaveOptions(HttpRemoteServerManager sender)
        {
            m_oInteractiveOptionsStorage.Save();
        }

        /// <summary>
        /// Page tokens are filled in as follows: text is HTML-encoded, times are formatted as
        /// minutes and seconds, booleans become JavaScript literals, and the team-score style token
        /// hides elements when team scores are off. An unknown token leaves Content as it was
        /// passed in.
        /// </summary>
        private void m_oContentTokenHandler_TokenContentRequested(string Token, ref string Content)
        {
            switch (Token)
            {
                case "team-name-team-1":
                    {
                        Content = HttpUtility.HtmlEncode(m_oOptions.Team1.Name.Value);
                        break;
                    }

                case "team-name-team-2":
                    {
                        Content = HttpUtility.HtmlEncode(m_oOptions.Team2.Name.Value);
                        break;
                    }

                case "timeout-1-time":
                    {
                        Content = UIHelper.FormatTimeAsMinutesAndSeconds(m_oOptions.TimeTimeout1.Value);
                        break;
                    }

                case "timeout-2-time":
                    {
                        Content = UIHelper.FormatTimeAsMinutesAndSeconds(m_oOptions.TimeTimeout2.Value);
                        break;
                    }

                case "confirm-period-time-reset":
                    {
                        Content = BooleanToJavascript(m_oOptions.ConfirmPeriodTimeReset.Value);
                        break;
                    }

                case "confirm-close-scoreboard":
                    {
                        Content = BooleanToJavascript(m_oOptions.ConfirmCloseScoreboard.Value);
                        break;
                    }

                case "text-period":
                    {
                        Content = HttpUtility.HtmlEncode(m_oOptions.TextPeriod.Value);
                        break;
                    }

                case "text-period-time":
                    {
                        Content = HttpUtility.HtmlEncode(m_oOptions.TextPeriodTime.Value);
                        break;
                    }

                case "text-team-1-player":
                    {
                        Content = HttpUtility.HtmlEncode(m_oOptions.TextTeam1Player.Value);
                        break;
                    }

                case "text-team-2-player":
                    {
                        Content = HttpUtility.HtmlEncode(m_oOptions.TextTeam2Player.Value);
                        break;
                    }

                case "text-match-number":
                    {
                        Content = HttpUtility.HtmlEncode(m_oOptions.TextMatchNumber.Value);
                        break;
                    }

                case "text-weight":
                    {
                        Content = HttpUtility.HtmlEncode(m_oOptions.TextWeight.Value);
                        break;
                    }

                case "team-score-style-hide-if-disabled":
                    {
                        if (m_oOptions.UseTeamScores.Value)
                        {
                            Content = "";
                        }
                        else
                        {
                            Content = "display: none;";
                        }

                        break;
                    }
            }
        }

        /// <summary>
        /// Converts with the Visual Basic rules and returns the lowercase JavaScript literal.
        /// </summary>
        private string BooleanToJavascript(object TheBoolean)
        {
            if (Conversions.ToBoolean(TheBoolean))
            {
                return "true";
            }
            else
            {
                return "false";
            }
        }

        private void m_oSaveStateTimer_Tick(NetworkTimer sender)
        {
            StateSave();
        }

        /// <summary>
        /// Request and response shapes for the web remote. Json.NET maps their public field names
        /// to JSON keys.
        /// </summary>
        private class WebRemoteDuringRunResponse
        {
            public string GeneralMessage;
        }

        private class WebRemoteGetCanResetMainClockResponse
        {
            public bool CanResetMainClock;
        }

        private class WebRemoteGetNamesResponse
        {
            public string Team1Name;
            public string Team2Name;
            public string Team1WrestlerName;
            public string Team2WrestlerName;
        }

        private class WebRemoteNewMatchInitialResponse
        {
            public string MatchNumber;
            public string Weight;
            public string TextTeam1Player;
            public string TextTeam2Player;
            public string Team1Name;
            public string Team2Name;
            public bool UseTeamScores;
        }

        private class WebRemoteNewMatchApplyRequest
        {
            public string MatchNumber;
            public string Weight;
            public string TextTeam1Player;
            public string TextTeam2Player;
            public string Team1Name;
            public string Team2Name;
            public bool ResetTeams;
        }

        /// <summary>
        /// Handled starts as true and is reset only for unknown paths, so other handlers can take
        /// those. Every known path first checks the trial notice and returns early if a notice
        /// response was sent.
        /// </summary>
        private void m_oWebRemoteServer_RequestReceived(HttpServerContext Context, ref bool Handled)
        {
            Handled = true;
            string Path = Context.Request.Url.AbsolutePath;
            switch (Path)
            {
                case "/get-can-reset-main-clock":
                    {
                        if (WebRemoteSendDuringRunMessage(Context))
                            return;
                        WebRemoteProcessGetCanResetMainClock(Context);
                        break;
                    }

                case "/get-names":
                    {
                        if (WebRemoteSendDuringRunMessage(Context))
                            return;
                        WebRemoteProcessGetNames(Context);
                        break;
                    }

                case "/new-match-initial":
                    {
                        if (WebRemoteSendDuringRunMessage(Context))
                            return;
                        WebRemoteProcessNewMatchInitial(Context);
                        break;
                    }

                case "/new-match-apply":
                    {
                        if (WebRemoteSendDuringRunMessage(Context))
                            return;
                        WebRemoteProcessNewMatchApply(Context);
                        break;
                    }

                default:
                    {
                        Handled = false;
                        break;
                    }
            }
        }

        /// <summary>
        /// Answers the web remote request with a notice while the trial notice is showing.
        /// </summary>
        /// <returns>True if Context.Response has been set for the request.</returns>
        private bool WebRemoteSendDuringRunMessage(HttpServerContext Context)
        {
            // ProcessMessages is false while the registration notice is visible, as set by
            // m_oRegistrationMain_VerifyRegDuringRunVisibleChanged.
            if (m_oWebRemoteServer.ProcessMessages)
            {
                return false;
            }

            var Response = new WebRemoteDuringRunResponse();
            Response.GeneralMessage = "The scoreboard is showing the trial notice.  Please close the trial notice on the scoreboard computer and try again.";
            WebRemoteSendNormalResponse(Context, Response);
            return true;
        }

        /// <summary>
        /// Reads Data from the dependent value and returns it as a JSON boolean.
        /// </summary>
        private void WebRemoteProcessGetCanResetMainClock(HttpServerContext Context)
        {
            var Response = new WebRemoteGetCanResetMainClockResponse();
            Response.CanResetMainClock = m_oCanResetMainClock.Data;

            WebRemoteSendNormalResponse(Context, Response);
        }

        private void WebRemoteProcessGetNames(HttpServerContext Context)
        {
            var Response = new WebRemoteGetNamesResponse();
            Response.Team1Name = m_oOptions.Team1.Name.Value;
            Response.Team2Name = m_oOptions.Team2.Name.Value;
            Response.Team1WrestlerName = m_oOptions.TextTeam1Player.Value;
            Response.Team2WrestlerName = m_oOptions.TextTeam2Player.Value;

            WebRemoteSendNormalResponse(Context, Response);
        }

        private void WebRemoteProcessNewMatchInitial(HttpServerContext Context)
        {
            var Response = new WebRemoteNewMatchInitialResponse();
            Response.MatchNumber = m_oMatchNumberFormatter.Data;
            Response.Weight = m_oWeightFormatter.Data;
            Response.TextTeam1Player = m_oOptions.TextTeam1Player.Value;
            Response.TextTeam2Player = m_oOptions.TextTeam2Player.Value;
            Response.Team1Name = m_oOptions.Team1.Name.Value;
            Response.Team2Name = m_oOptions.Team2.Name.Value;
            Response.UseTeamScores = m_oOptions.UseTeamScores.Value;

            WebRemoteSendNormalResponse(Context, Response);
        }

        /// <summary>
        /// A null request means an error response has already been sent. Team names are taken only
        /// when team scores are used. The options are saved and broadcast before the match reset,
        /// and the reply is 204 with no body.
        /// </summary>
        private void WebRemoteProcessNewMatchApply(HttpServerContext Context)
        {
            WebRemoteNewMatchApplyRequest Request = WebRemoteParseRequestContent<WebRemoteNewMatchApplyRequest>(Context);
            if (Request is null)
            {
                return;
            }

            WebRemoteSetNumberFromString(MatchNumberController, Request.MatchNumber);
            WebRemoteSetNumberFromString(WeightController, Request.Weight);
            m_oOptions.TextTeam1Player.Value = Request.TextTeam1Player;
            m_oOptions.TextTeam2Player.Value = Request.TextTeam2Player;
            if (m_oOptions.UseTeamScores.Value)
            {
                m_oOptions.Team1.Name.Value = Request.Team1Name;
                m_oOptions.Team2.Name.Value = Request.Team2Name;
            }

            SaveAndApplyOptions();
            if (Request.ResetTeams)
            {
                NewMatchWithTeamReset();
            }
            else
            {
                NewMatch();
            }

            WebRemoteSendNormalResponse(Context, null);
        }

        /// <summary>
        /// An empty string clears the number. Otherwise Val reads the leading numeric part and the
        /// result is rounded to even: "125lbs" gives 125, "12.5" gives 12, "abc" gives 0. The
        /// checked cast throws OverflowException for values outside the long range.
        /// </summary>
        private void WebRemoteSetNumberFromString(INumberController NumberController, string Number)
        {
            if (String.IsNullOrEmpty(Number))
            {
                NumberController.ClearValue();
            }
            else
            {
                NumberController.SetValue(checked((long)Math.Round(Conversion.Val(Number))));
            }
        }

        /// <summary>
        /// Reads the JSON content included in the request body.
        /// </summary>
        /// <typeparam name="RequestType">
        /// The type to parse the JSON into. The parameter names must match the JSON field names.
        /// If the parameter names don't match the JSON field names exactly as they appear, then
        /// the fields will see the default values.
        /// </typeparam>
        private RequestType WebRemoteParseRequestContent<RequestType>(HttpServerContext Context)
        {
            // A parse exception answers 400 "Invalid JSON object."; an empty body or a literal
            // null answers 400 "Empty JSON request.". In both cases default is returned, and the
            // caller must not send another response.
            string JsonText = Context.Request.Body;
            RequestType Request;
            try
            {
                Request = JsonConvert.DeserializeObject<RequestType>(JsonText);
            }
            catch (Exception ex)
            {
                WebRemoteSendErrorResponse(Context, "Invalid JSON object.");
                return default;
            }

            if (Request == null)
            {
                WebRemoteSendErrorResponse(Context, "Empty JSON request.");
                return default;
            }

            return Request;
        }

        /// <summary>
        /// A null object gives 204 No Content with no body; anything else is serialized as JSON
        /// with status 200.
        /// </summary>
        private void WebRemoteSendNormalResponse(HttpServerContext Context, object ResponseObject)
        {
            HttpServerResponse Response = Context.Response;
            if (ResponseObject is null)
            {
                Response.StatusCode = HttpStatusCode.NoContent;
            }
            else
            {
                Response.Headers["content-type"] = "application/json";
                Response.StatusCode = HttpStatusCode.OK;
                Response.Body = JsonConvert.SerializeObject(ResponseObject);
            }

            Response.Send();
        }

        /// <summary>
        /// Sends a plain-text message with status 400.
        /// </summary>
        private void WebRemoteSendErrorResponse(HttpServerContext Context, string Message)
        {
            HttpServerResponse Response = Context.Response;
            Response.StatusCode = HttpStatusCode.BadRequest;
            Response.Body = Message;
            Response.Send();
        }

        /// <summary>
        /// While the registration notice is visible, the web remote answers known paths with the
        /// trial notice message instead of acting on them.
        /// </summary>
        private void m_oRegistrationMain_VerifyRegDuringRunVisibleChanged(bool Visible)
        {
            m_oWebRemoteServer.ProcessMessages = !Visible;
        }

        private void m_oRegistrationDuringRunTimer_Tick(NetworkTimer sender)
        {
            CheckRegistrationDuringRun(DuringRunReasonEnum.DuringRun);
        }

        /// <summary>
        /// The timer is stopped so no tick starts another check while VerifyRegDuringRun is
        /// running, and the finally block restarts it only if it had been enabled, even if the
        /// check throws. At startup the check is skipped when nothing is unregistered; it passes 0
        /// at startup and 15 otherwise.
        /// </summary>
        internal void CheckRegistrationDuringRun(DuringRunReasonEnum ShowReason)
        {
            bool RestartTimer = default;
            try
            {
                RestartTimer = m_oRegistrationDuringRunTimer.Enabled;
                m_oRegistrationDuringRunTimer.Stop();
                DuringRunCheckInfo DuringRunInfo = GetInfoForDuringRunCheck();
                if (ShowReason != DuringRunReasonEnum.Startup || DuringRunInfo.UnregisteredFeatures.Count > 0)
                {
                    m_oRegistrationMain.VerifyRegDuringRun(ShowReason == DuringRunReasonEnum.Startup ? 0L : 15L, DuringRunInfo.RunningProgramCode, DuringRunInfo.UnregisteredFeatures.ToArray(), "");
                    DisableDuringRunFeaturesSelectedByUser(DuringRunInfo);
                    UpdateCreatedBy();
                }
            }
            finally
            {
                if (RestartTimer)
                {
                    m_oRegistrationDuringRunTimer.Start();
                }
            }
        }

        /// <summary>
        /// RegistrationFeatureToOurFeature maps each entry passed to RegMain back to the
        /// LicensedFeature whose disable callback should run.
        /// </summary>
        private struct DuringRunCheckInfo
        {
            public long RunningProgramCode;
            public List<FeatureWithDisable> UnregisteredFeatures;
            public Dictionary<FeatureWithDisable, LicensedFeature> RegistrationFeatureToOurFeature;
        }

        /// <summary>
        /// Only enabled features are checked, and ProgramCodeRequiresOverride is asked once per
        /// program code, so features sharing a code reuse the answer. RunningProgramCode becomes
        /// the first of RegMain's ProgramCodes that any enabled feature requires. For example, with
        /// codes A, B, C and only B required, it is B; if none match, it ends as the last code, or
        /// 0 when the list is empty.
        /// </summary>
        private DuringRunCheckInfo GetInfoForDuringRunCheck()
        {
            var RegisteredForProgramCodeLookup = new Dictionary<long, bool>();
            bool RegisteredForProgramCode = false;
            DuringRunCheckInfo Result = new DuringRunCheckInfo { UnregisteredFeatures = new List<FeatureWithDisable>(), RegistrationFeatureToOurFeature = new Dictionary<FeatureWithDisable, LicensedFeature>() };
            foreach (LicensedFeature LicensedFeature in m_oLicensedFeatures)
            {
                if (!LicensedFeature.IsFeatureEnabledCallback())
                {
                    // Skip feature that are not enabled.
                    continue;
                }

                if (!RegisteredForProgramCodeLookup.ContainsKey(LicensedFeature.RequiredProgramCode))
                {
                    RegisteredForProgramCodeLookup[LicensedFeature.RequiredProgramCode] = m_oRegistrationMain.ProgramCodeRequiresOverride(LicensedFeature.RequiredProgramCode);
                }

                if (RegisteredForProgramCodeLookup.TryGetValue(LicensedFeature.RequiredProgramCode, out RegisteredForProgramCode) && RegisteredForProgramCode)
                {
                    FeatureWithDisable RegistrationFeature = new FeatureWithDisable(LicensedFeature.Name, LicensedFeature.DisableDetail);
                    Result.UnregisteredFeatures.Add(RegistrationFeature);
                    Result.RegistrationFeatureToOurFeature[RegistrationFeature] = LicensedFeature;
                }
            }

            foreach (long ProgramCode in m_oRegistrationMain.ProgramCodes)
            {
                Result.RunningProgramCode = ProgramCode;
                if (RegisteredForProgramCodeLookup.ContainsKey(Result.RunningProgramCode))
                {
                    break;
                }
            }

            return Result;
        }

        /// <summary>
        /// QueueChanges collapses the SaveAndApplyOptions calls of several disable callbacks into
        /// one save when it is cleared. Only features the user marked Disabled are switched off.
        /// </summary>
        private void DisableDuringRunFeaturesSelectedByUser(DuringRunCheckInfo DuringRunInfo)
        {
            LicensedFeature oDuringRunLicensedFeature = null;
            QueueChanges = true;
            foreach (FeatureWithDisable FeatureWithDisable in DuringRunInfo.UnregisteredFeatures)
            {
                if (FeatureWithDisable.Disabled && DuringRunInfo.RegistrationFeatureToOurFeature.TryGetValue(FeatureWithDisable, out oDuringRunLicensedFeature))
                {
                    if (oDuringRunLicensedFeature.DisableFeatureCallback != null)
                    {
                        oDuringRunLicensedFeature.DisableFeatureCallback();
                    }
                }
            }

            QueueChanges = false;
        }

        /// <summary>
        /// Uses the indexer of RegMain to ask about the program code that the currently enabled
        /// features resolve to.
        /// </summary>
        internal bool IsRegisteredForCurrentlyEnabledFeatures()
        {
            DuringRunCheckInfo DuringRunInfo = GetInfoForDuringRunCheck();
            return m_oRegistrationMain[DuringRunInfo.RunningProgramCode];
        }

        /// <summary>
        /// Lets the user disable unregistered features from the purchase dialog too, then refreshes
        /// the credit text.
        /// </summary>
        internal void ShowPurchaseInfo(IWin32Window owner)
        {
            DuringRunCheckInfo DuringRunInfo = GetInfoForDuringRunCheck();
            m_oRegistrationMain.ShowPurchaseInfo(owner, DuringRunInfo.UnregisteredFeatures.ToArray(), "");
            DisableDuringRunFeaturesSelectedByUser(DuringRunInfo);
            UpdateCreatedBy();
        }

        private void UpdateCreatedBy()
        {
            foreach (long ProgramCode in m_oProgramCodesWithoutNorriRex)
            {
                if (m_oRegistrationMain.ProgramCodeRegistered(ProgramCode))
                {
                    m_oCreatedBy.Value = "";
                    return;
                }
            }

            m_oCreatedBy.Value = "www.norrirex.example";
        }

        internal bool ProfileScreenTypeGroupIsControlScreen(ProfileScreenTypeGroup TheProfileScreenTypeGroup)
        {
            return TheProfileScreenTypeGroup == m_oProfileScreenTypeGroupControlScreen;
        }

        /// <summary>
        /// Setting the current value again does nothing. Turning queueing off replays a save that
        /// was requested while it was on.
        /// </summary>
        protected internal bool QueueChanges
        {
            get
            {
                return m_QueueChanges;
            }

            set
            {
                if (value == m_QueueChanges)
                {
                    return;
                }

                m_QueueChanges = value;
                if (!m_QueueChanges && m_NeedSaveAndApplyOptions)
                {
                    SaveAndApplyOptions();
                }
            }
        }

        private void m_oHelp_PurchaseInformationClicked(HelpFile sender, IWin32Window SourceForm)
        {
            ShowPurchaseInfo(SourceForm);
        }

        internal void ReplaceProfileScreens(ReplaceProfileScreenList NewProfileScreens)
        {
            ReplaceCurrentProfile(NewProfileScreens);
        }

        internal bool IsControlScreenEnabled()
        {
            return IsProfileScreenTypeGroupEnabled(m_oProfileScreenTypeGroupControlScreen);
        }

        private void m_oPeriod_ValueChanged(INumberSource sender, NumberContainer.ValueChangedEventArgs e)
        {
            UpdatePeriodTimeCountUpToTime();
        }

        /// <summary>
        /// Counting up stops at the current period's length, so this must be redone on every period
        /// or option change.
        /// </summary>
        private void UpdatePeriodTimeCountUpToTime()
        {
            m_oPeriodTime.CountUpToTime = GetCurrentPeriodLength();
        }

        private class PeriodWebRemoteResponse
        {
            public bool NumberChanged;
        }

        /// <summary>
        /// Tells the web remote whether its request actually changed the period number.
        /// </summary>
        private void m_oPeriodControllerWebRemote_AfterUpdate(PeriodControllerBackend sender, PeriodControllerBackend.AfterUpdateInfo EventInfo)
        {
            m_oPeriodWebRemote.CommandResponse = new PeriodWebRemoteResponse { NumberChanged = Conversions.ToBoolean(EventInfo.PeriodChanged) };
        }

        private void ApplyMainClockSourceOption(MainClockSourceOption SourceOption)
        {
            m_oMainClockFormatted.Source = SourceOption.Source;
        }

        /// <summary>
        /// These Is and Disable pairs are the LicensedFeature callbacks: the Is methods feed
        /// GetInfoForDuringRunCheck, and the Disable methods run from
        /// DisableDuringRunFeaturesSelectedByUser.
        /// </summary>
        private bool IsPositionScreensUsingCoordinatesFeatureEnabled()
        {
            return IsPositionScreensUsingCoordinatesEnabled();
        }

        private void DisablePositionScreensUsingCoordinatesFeature()
        {
            DisablePositionScreensUsingCoordinates(true);
        }

        private bool IsDataOutputFeatureEnabled()
        {
            return m_oOptions.DataOutput.DataOutputEnabled.Value;
        }

        private void DisableDataOutputFeature()
        {
            m_oOptions.DataOutput.DataOutputEnabled.Value = false;
            SaveAndApplyOptions();
        }

        private bool IsVideosFeatureEnabled()
        {
            return m_oOptions.VideosEnabled.Value;
        }

        private void DisableVideosFeature()
        {
            m_oOptions.VideosEnabled.Value = false;
            SaveAndApplyOptions();
        }

        private bool IsWebRemoteFeatureEnabled()
        {
            return m_oInteractiveOptions.WebRemoteOptions.Running.Value;
        }

        /// <summary>
        /// The web remote setting is an interactive option, so the server is told to reread its
        /// options directly instead of going through SaveAndApplyOptions.
        /// </summary>
        private void DisableWebRemoteFeature()
        {
            m_oInteractiveOptions.WebRemoteOptions.Running.Value = false;
            m_oWebRemoteServerManager.MakeServerUseOptions();
        }

        private bool IsControlScreenFeatureEnabled()
        {
            return IsControlScreenEnabled();
        }

        /// <summary>
        /// The control screen group is disabled and replaced by a landscape display screen.
        /// </summary>
        private void DisableControlScreenFeature()
        {
            DisableProfileScreenTypeGroup(m_oProfileScreenTypeGroupControlScreen, SCREEN_TYPE_ID_DISPLAY_LANDSCAPE, true);
        }

        /// <summary>
        /// Counts as enabled when at least one of the two top pictures has a path.
        /// </summary>
        private bool IsTopLeftRightPicturesFeatureEnabled()
        {
            if (String.IsNullOrEmpty(((FileOption)m_oOptions.PictureTopLeftPicture).Value) && String.IsNullOrEmpty(((FileOption)m_oOptions.PictureTopRightPicture).Value))
            {
                return false;
            }

            return true;
        }

        private void DisableTopLeftRightPicturesFeature()
        {
            ((FileOption)m_oOptions.PictureTopLeftPicture).Value = "";
            ((FileOption)m_oOptions.PictureTopRightPicture).Value = "";
            SaveAndApplyOptions();
        }
    }
}
