namespace Wrestling_Scoreboard_Standard
{
    internal partial class frmOptions : System.Windows.Forms.Form
    {
        internal virtual System.Windows.Forms.Button btnOk
        {
            get { return _btnOk; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnOk != null)
                {
                    _btnOk.Click -= btnOk_Click;
                }

                _btnOk = value;
                if (_btnOk != null)
                {
                    _btnOk.Click += btnOk_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.Button btnCancel
        {
            get { return _btnCancel; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnCancel != null)
                {
                    _btnCancel.Click -= btnCancel_Click;
                }

                _btnCancel = value;
                if (_btnCancel != null)
                {
                    _btnCancel.Click += btnCancel_Click;
                }
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksPeriodClockReset
        {
            get { return _ksPeriodClockReset; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksPeriodClockReset = value;
            }
        }

        internal virtual GALRARIX.Options.PictureSelect psScoreboardLogo
        {
            get { return _psScoreboardLogo; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _psScoreboardLogo = value;
            }
        }

        internal virtual GALRARIX.NetworkScoreboard.ProfileScreenSelector pssScreens
        {
            get { return _pssScreens; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_pssScreens != null)
                {
                    _pssScreens.SizePositionWizardVisibleChanged -= pssScreens_SizePositionWizardVisibleChanged;
                    _pssScreens.ProfileScreenTypeGroupEnabledChanging -= pssScreens_ProfileScreenTypeGroupEnabledChanging;
                    _pssScreens.ProfileScreenChanged -= pssScreens_ProfileScreenChanged;
                    _pssScreens.PositionUsingCoordinatesSelecting -= pssScreens_PositionUsingCoordinatesSelecting;
                }

                _pssScreens = value;
                if (_pssScreens != null)
                {
                    _pssScreens.SizePositionWizardVisibleChanged += pssScreens_SizePositionWizardVisibleChanged;
                    _pssScreens.ProfileScreenTypeGroupEnabledChanging += pssScreens_ProfileScreenTypeGroupEnabledChanging;
                    _pssScreens.ProfileScreenChanged += pssScreens_ProfileScreenChanged;
                    _pssScreens.PositionUsingCoordinatesSelecting += pssScreens_PositionUsingCoordinatesSelecting;
                }
            }
        }

        internal virtual System.Windows.Forms.CheckBox chkShowIntroScreenAtStartup
        {
            get { return _chkShowIntroScreenAtStartup; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _chkShowIntroScreenAtStartup = value;
            }
        }

        internal virtual System.Windows.Forms.TabControl tcTabs
        {
            get { return _tcTabs; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tcTabs = value;
            }
        }

        internal virtual System.Windows.Forms.TabPage tabKeys
        {
            get { return _tabKeys; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabKeys = value;
            }
        }

        internal virtual System.Windows.Forms.TabPage tabDataOutput
        {
            get { return _tabDataOutput; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabDataOutput = value;
            }
        }

        internal virtual System.Windows.Forms.TabPage tabOther
        {
            get { return _tabOther; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabOther = value;
            }
        }

        internal virtual System.Windows.Forms.TabPage tabScreenConfiguration
        {
            get { return _tabScreenConfiguration; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabScreenConfiguration = value;
            }
        }

        internal virtual GALRARIX.OptionsModularUI.DataOutputSelect dosDataOutput
        {
            get { return _dosDataOutput; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _dosDataOutput = value;
            }
        }

        internal virtual NoticeLog.LogDisplay ldNotices
        {
            get { return _ldNotices; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ldNotices = value;
            }
        }

        internal virtual System.Windows.Forms.TabPage tabWebRemote
        {
            get { return _tabWebRemote; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabWebRemote = value;
            }
        }

        internal virtual GALRARIX.HttpRemote2.HttpRemoteServerSelect hrssWebRemote
        {
            get { return _hrssWebRemote; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _hrssWebRemote = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label4
        {
            get { return _Label4; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label3
        {
            get { return _Label3; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
            }
        }

        internal virtual System.Windows.Forms.TabPage tabSounds
        {
            get { return _tabSounds; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabSounds = value;
            }
        }

        internal virtual GALRARIX.Options.SoundSelect ssBuzzer
        {
            get { return _ssBuzzer; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ssBuzzer = value;
            }
        }

        internal virtual GALRARIX.Options.SoundSelect ssEndOfTimeout
        {
            get { return _ssEndOfTimeout; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ssEndOfTimeout = value;
            }
        }

        internal virtual GALRARIX.Options.SoundSelect ssEndOfPeriod
        {
            get { return _ssEndOfPeriod; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ssEndOfPeriod = value;
            }
        }

        internal virtual System.Windows.Forms.TabPage tabTeams
        {
            get { return _tabTeams; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabTeams = value;
            }
        }

        internal virtual GALRARIX.Options.PictureSelect psTeamLogoTeam2
        {
            get { return _psTeamLogoTeam2; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _psTeamLogoTeam2 = value;
            }
        }

        internal virtual GALRARIX.Options.PictureSelect psTeamLogoTeam1
        {
            get { return _psTeamLogoTeam1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _psTeamLogoTeam1 = value;
            }
        }

        internal virtual GALRARIX.Options.TextSelect tsTeamNameTeam2
        {
            get { return _tsTeamNameTeam2; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tsTeamNameTeam2 = value;
            }
        }

        internal virtual GALRARIX.Options.TextSelect tsTeamNameTeam1
        {
            get { return _tsTeamNameTeam1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tsTeamNameTeam1 = value;
            }
        }

        internal virtual System.Windows.Forms.TabPage tabVideos
        {
            get { return _tabVideos; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabVideos = value;
            }
        }

        internal virtual GALRARIX.OptionsModularUI.VideoPlayerSelect vpsVideoPlayer
        {
            get { return _vpsVideoPlayer; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _vpsVideoPlayer = value;
            }
        }

        internal virtual System.Windows.Forms.GroupBox gbTeam1
        {
            get { return _gbTeam1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _gbTeam1 = value;
            }
        }

        internal virtual System.Windows.Forms.Button btnTeam1Export
        {
            get { return _btnTeam1Export; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTeam1Export != null)
                {
                    _btnTeam1Export.Click -= btnTeam1Export_Click;
                }

                _btnTeam1Export = value;
                if (_btnTeam1Export != null)
                {
                    _btnTeam1Export.Click += btnTeam1Export_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.Button btnTeam1Import
        {
            get { return _btnTeam1Import; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTeam1Import != null)
                {
                    _btnTeam1Import.Click -= btnTeam1Import_Click;
                }

                _btnTeam1Import = value;
                if (_btnTeam1Import != null)
                {
                    _btnTeam1Import.Click += btnTeam1Import_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.GroupBox gbTeam2
        {
            get { return _gbTeam2; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _gbTeam2 = value;
            }
        }

        internal virtual System.Windows.Forms.Button btnTeam2Import
        {
            get { return _btnTeam2Import; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTeam2Import != null)
                {
                    _btnTeam2Import.Click -= btnTeam2Import_Click;
                }

                _btnTeam2Import = value;
                if (_btnTeam2Import != null)
                {
                    _btnTeam2Import.Click += btnTeam2Import_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.Button btnTeam2Export
        {
            get { return _btnTeam2Export; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTeam2Export != null)
                {
                    _btnTeam2Export.Click -= btnTeam2Export_Click;
                }

                _btnTeam2Export = value;
                if (_btnTeam2Export != null)
                {
                    _btnTeam2Export.Click += btnTeam2Export_Click;
                }
            }
        }

        internal virtual GALRARIX.OptionsModularUI.ContentDisplaySelect cdsTopDisplayContent
        {
            get { return _cdsTopDisplayContent; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cdsTopDisplayContent = value;
            }
        }

        internal virtual GALRARIX.Options.DigitTypeSelect dtsDigitType
        {
            get { return _dtsDigitType; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _dtsDigitType = value;
            }
        }

        internal virtual GALRARIX.Options.ClockDirectionSelect cdsPeriodClockDirection
        {
            get { return _cdsPeriodClockDirection; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cdsPeriodClockDirection = value;
            }
        }

        internal virtual System.Windows.Forms.TabPage tabGameSetup
        {
            get { return _tabGameSetup; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabGameSetup = value;
            }
        }

        internal virtual System.Windows.Forms.TabPage tabText
        {
            get { return _tabText; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabText = value;
            }
        }

        internal virtual GALRARIX.Options.TextSelect tsTextPeriod
        {
            get { return _tsTextPeriod; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tsTextPeriod = value;
            }
        }

        internal virtual GALRARIX.Options.TextSelect tsTextMatchNumber
        {
            get { return _tsTextMatchNumber; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tsTextMatchNumber = value;
            }
        }

        internal virtual GALRARIX.Options.TextSelect tsTextPossession
        {
            get { return _tsTextPossession; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tsTextPossession = value;
            }
        }

        internal virtual System.Windows.Forms.Button btnTextReset
        {
            get { return _btnTextReset; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTextReset != null)
                {
                    _btnTextReset.Click -= btnTextReset_Click;
                }

                _btnTextReset = value;
                if (_btnTextReset != null)
                {
                    _btnTextReset.Click += btnTextReset_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.TabPage tabColors
        {
            get { return _tabColors; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tabColors = value;
            }
        }

        internal virtual GALRARIX.Options.ColorSelect csColorBackground
        {
            get { return _csColorBackground; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _csColorBackground = value;
            }
        }

        internal virtual GALRARIX.Options.ColorSelect csColorTeam1Score
        {
            get { return _csColorTeam1Score; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _csColorTeam1Score = value;
            }
        }

        internal virtual GALRARIX.Options.ColorSelect csColorMatchNumber
        {
            get { return _csColorMatchNumber; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _csColorMatchNumber = value;
            }
        }

        internal virtual GALRARIX.Options.ColorSelect csColorPeriod
        {
            get { return _csColorPeriod; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _csColorPeriod = value;
            }
        }

        internal virtual GALRARIX.Options.ColorSelect csColorPeriodClock
        {
            get { return _csColorPeriodClock; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _csColorPeriodClock = value;
            }
        }

        internal virtual GALRARIX.Options.ColorSelect csColorTextAndBorders
        {
            get { return _csColorTextAndBorders; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _csColorTextAndBorders = value;
            }
        }

        internal virtual GALRARIX.Options.ColorSelect csColorNumberBackground
        {
            get { return _csColorNumberBackground; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _csColorNumberBackground = value;
            }
        }

        internal virtual System.Windows.Forms.Button btnColorsReset
        {
            get { return _btnColorsReset; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnColorsReset != null)
                {
                    _btnColorsReset.Click -= btnColorsReset_Click;
                }

                _btnColorsReset = value;
                if (_btnColorsReset != null)
                {
                    _btnColorsReset.Click += btnColorsReset_Click;
                }
            }
        }

        internal virtual GALRARIX.Options.ColorSelect csColorTeam1Name
        {
            get { return _csColorTeam1Name; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _csColorTeam1Name = value;
            }
        }

        internal virtual GALRARIX.Options.ColorSelect csColorTeam2Name
        {
            get { return _csColorTeam2Name; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _csColorTeam2Name = value;
            }
        }

        internal virtual GALRARIX.OptionsModularUI.FontSelect fsFontOtherFieldHeaders
        {
            get { return _fsFontOtherFieldHeaders; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _fsFontOtherFieldHeaders = value;
            }
        }

        internal virtual GALRARIX.OptionsModularUI.FontSelect fsFontTeam2
        {
            get { return _fsFontTeam2; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _fsFontTeam2 = value;
            }
        }

        internal virtual GALRARIX.OptionsModularUI.FontSelect fsFontTeam1
        {
            get { return _fsFontTeam1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _fsFontTeam1 = value;
            }
        }

        internal virtual System.Windows.Forms.Button btnFontReset
        {
            get { return _btnFontReset; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnFontReset != null)
                {
                    _btnFontReset.Click -= btnFontReset_Click;
                }

                _btnFontReset = value;
                if (_btnFontReset != null)
                {
                    _btnFontReset.Click += btnFontReset_Click;
                }
            }
        }

        internal virtual GALRARIX.OptionsModularUI.FontSelect fsFontScoreboardTitle
        {
            get { return _fsFontScoreboardTitle; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _fsFontScoreboardTitle = value;
            }
        }

        internal virtual System.Windows.Forms.Label lblText
        {
            get { return _lblText; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblText = value;
            }
        }

        internal virtual System.Windows.Forms.Label lblFonts
        {
            get { return _lblFonts; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblFonts = value;
            }
        }

        internal virtual GALRARIX.Options.PictureSelect psPictureTopRightPicture
        {
            get { return _psPictureTopRightPicture; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _psPictureTopRightPicture = value;
            }
        }

        internal virtual GALRARIX.Options.PictureSelect psPictureTopLeftPicture
        {
            get { return _psPictureTopLeftPicture; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _psPictureTopLeftPicture = value;
            }
        }

        internal virtual GALRARIX.Options.PictureSelect psPictureBackgroundPictureDisplayScreen
        {
            get { return _psPictureBackgroundPictureDisplayScreen; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _psPictureBackgroundPictureDisplayScreen = value;
            }
        }

        internal virtual GALRARIX.Options.TextSelect tsTextWeight
        {
            get { return _tsTextWeight; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tsTextWeight = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksPossessionTeam2
        {
            get { return _ksPossessionTeam2; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksPossessionTeam2 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksPossessionTeam1
        {
            get { return _ksPossessionTeam1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksPossessionTeam1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksPeriodMinus1
        {
            get { return _ksPeriodMinus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksPeriodMinus1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksPeriodPlus1
        {
            get { return _ksPeriodPlus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksPeriodPlus1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksShowGameClockTimeOfDay
        {
            get { return _ksShowGameClockTimeOfDay; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksShowGameClockTimeOfDay = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksTimeout2
        {
            get { return _ksTimeout2; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksTimeout2 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksTimeout1
        {
            get { return _ksTimeout1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksTimeout1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksShowScoreboard
        {
            get { return _ksShowScoreboard; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksShowScoreboard = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksBuzzerSound
        {
            get { return _ksBuzzerSound; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksBuzzerSound = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksNewMatch
        {
            get { return _ksNewMatch; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksNewMatch = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksClearValue
        {
            get { return _ksClearValue; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksClearValue = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksPossessionNone
        {
            get { return _ksPossessionNone; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksPossessionNone = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksTeam1PlayerScorePlus1
        {
            get { return _ksTeam1PlayerScorePlus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksTeam1PlayerScorePlus1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksMatchNumberMinus1
        {
            get { return _ksMatchNumberMinus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksMatchNumberMinus1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksMatchNumberPlus1
        {
            get { return _ksMatchNumberPlus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksMatchNumberPlus1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksTeam1PlayerScoreMinus1
        {
            get { return _ksTeam1PlayerScoreMinus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksTeam1PlayerScoreMinus1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksTeam1PlayerScorePlus3
        {
            get { return _ksTeam1PlayerScorePlus3; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksTeam1PlayerScorePlus3 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksTeam1PlayerScorePlus2
        {
            get { return _ksTeam1PlayerScorePlus2; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksTeam1PlayerScorePlus2 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksTeam1TeamScoreMinus1
        {
            get { return _ksTeam1TeamScoreMinus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksTeam1TeamScoreMinus1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksTeam1TeamScorePlus1
        {
            get { return _ksTeam1TeamScorePlus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksTeam1TeamScorePlus1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksTeam2TeamScoreMinus1
        {
            get { return _ksTeam2TeamScoreMinus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksTeam2TeamScoreMinus1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksTeam2TeamScorePlus1
        {
            get { return _ksTeam2TeamScorePlus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksTeam2TeamScorePlus1 = value;
            }
        }

        internal virtual GALRARIX.Options.KeySelect ksWeightMinus1
        {
            get { return _ksWeightMinus1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ksWeightMinus1 = value;
            }
        }
    }
}
