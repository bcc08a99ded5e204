/*
 * Builds the options dialog's tab pages and selector controls, holding layout suspended until
 * every child is added.
 */
using System;
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;
using System.Drawing;
using System.Windows.Forms;

namespace Wrestling_Scoreboard_Standard
{
	internal partial class frmOptions : Form
	{
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.btnOk = new System.Windows.Forms.Button();
			this.btnCancel = new System.Windows.Forms.Button();
			this.ksPeriodClockReset = new GALRARIX.Options.KeySelect();
			this.psScoreboardLogo = new GALRARIX.Options.PictureSelect();
			this.chkShowIntroScreenAtStartup = new System.Windows.Forms.CheckBox();
			this.tcTabs = new System.Windows.Forms.TabControl();
			this.tabGameSetup = new System.Windows.Forms.TabPage();
			this.chkUseTeamScores = new System.Windows.Forms.CheckBox();
			this.tsPeriodLength9 = new GALRARIX.Options.TimeSelect2();
			this.tsPeriodLength8 = new GALRARIX.Options.TimeSelect2();
			this.tsPeriodLength7 = new GALRARIX.Options.TimeSelect2();
			this.tsPeriodLength6 = new GALRARIX.Options.TimeSelect2();
			this.tsPeriodLength5 = new GALRARIX.Options.TimeSelect2();
			this.tsPeriodLength4 = new GALRARIX.Options.TimeSelect2();
			this.tsPeriodLength3 = new GALRARIX.Options.TimeSelect2();
			this.tsPeriodLength2 = new GALRARIX.Options.TimeSelect2();
			this.lblPeriodTimeDurations = new System.Windows.Forms.Label();
			this.tsTimeout2 = new GALRARIX.Options.TimeSelect2();
			this.tsTimeout1 = new GALRARIX.Options.TimeSelect2();
			this.tsPeriodLength1 = new GALRARIX.Options.TimeSelect2();
			this.cdsPeriodClockDirection = new GALRARIX.Options.ClockDirectionSelect();
			this.Label3 = new System.Windows.Forms.Label();
			this.Label4 = new System.Windows.Forms.Label();
			this.tabTeams = new System.Windows.Forms.TabPage();
			this.tsTeamNameTeam2 = new GALRARIX.Options.TextSelect();
			this.tsTeamNameTeam1 = new GALRARIX.Options.TextSelect();
			this.tsTeam2Player = new GALRARIX.Options.TextSelect();
			this.tsTeam1Player = new GALRARIX.Options.TextSelect();
			this.btnTeam2Import = new System.Windows.Forms.Button();
			this.btnTeam2Export = new System.Windows.Forms.Button();
			this.gbTeam2 = new System.Windows.Forms.GroupBox();
			this.psTeamLogoTeam2 = new GALRARIX.Options.PictureSelect();
			this.btnTeam1Import = new System.Windows.Forms.Button();
			this.btnTeam1Export = new System.Windows.Forms.Button();
			this.gbTeam1 = new System.Windows.Forms.GroupBox();
			this.psTeamLogoTeam1 = new GALRARIX.Options.PictureSelect();
			this.tabScreenConfiguration = new System.Windows.Forms.TabPage();
			this.tlpScreenConfiguration = new System.Windows.Forms.TableLayoutPanel();
			this.tlpScreenConfigurationMain = new System.Windows.Forms.TableLayoutPanel();
			this.gbBackgroundPictures = new System.Windows.Forms.GroupBox();
			this.psPictureBackgroundPictureDisplayScreen = new GALRARIX.Options.PictureSelect();
			this.tlpScreenConfigurationItems = new System.Windows.Forms.TableLayoutPanel();
			this.pssScreens = new GALRARIX.NetworkScoreboard.ProfileScreenSelector();
			this.chkShowScoreBanner = new System.Windows.Forms.CheckBox();
			this.tabVideos = new System.Windows.Forms.TabPage();
			this.chkVideosEnabled = new System.Windows.Forms.CheckBox();
			this.vpsVideoPlayer = new GALRARIX.OptionsModularUI.VideoPlayerSelect();
			this.tabKeys = new System.Windows.Forms.TabPage();
			this.lblKeysMatchNumberWeight = new System.Windows.Forms.Label();
			this.ksShowCorrectionScreen = new GALRARIX.Options.KeySelect();
			this.ksPeriodClockStop = new GALRARIX.Options.KeySelect();
			this.ksPeriodClockStart = new GALRARIX.Options.KeySelect();
			this.btnKeysPrint = new System.Windows.Forms.Button();
			this.btnKeysReset = new System.Windows.Forms.Button();
			this.lblKeysOther = new System.Windows.Forms.Label();
			this.lblKeysPossession = new System.Windows.Forms.Label();
			this.lblKeysPeriod = new System.Windows.Forms.Label();
			this.lblKeysClock = new System.Windows.Forms.Label();
			this.lblKeysClick = new System.Windows.Forms.Label();
			this.lblKeysTeam2 = new System.Windows.Forms.Label();
			this.lblKeysTeam1 = new System.Windows.Forms.Label();
			this.ksTeam2TeamScoreMinus1 = new GALRARIX.Options.KeySelect();
			this.ksTeam2TeamScorePlus1 = new GALRARIX.Options.KeySelect();
			this.ksWeightMinus1 = new GALRARIX.Options.KeySelect();
			this.ksWeightPlus1 = new GALRARIX.Options.KeySelect();
			this.ksTeam2PlayerScoreMinus1 = new GALRARIX.Options.KeySelect();
			this.ksTeam2PlayerScorePlus3 = new GALRARIX.Options.KeySelect();
			this.ksTeam2PlayerScorePlus2 = new GALRARIX.Options.KeySelect();
			this.ksTeam2PlayerScorePlus1 = new GALRARIX.Options.KeySelect();
			this.ksTeam1TeamScoreMinus1 = new GALRARIX.Options.KeySelect();
			this.ksTeam1TeamScorePlus1 = new GALRARIX.Options.KeySelect();
			this.ksMatchNumberMinus1 = new GALRARIX.Options.KeySelect();
			this.ksMatchNumberPlus1 = new GALRARIX.Options.KeySelect();
			this.ksTeam1PlayerScoreMinus1 = new GALRARIX.Options.KeySelect();
			this.ksTeam1PlayerScorePlus3 = new GALRARIX.Options.KeySelect();
			this.ksTeam1PlayerScorePlus2 = new GALRARIX.Options.KeySelect();
			this.ksTeam1PlayerScorePlus1 = new GALRARIX.Options.KeySelect();
			this.ksShowScoreboard = new GALRARIX.Options.KeySelect();
			this.ksBuzzerSound = new GALRARIX.Options.KeySelect();
			this.ksNewMatch = new GALRARIX.Options.KeySelect();
			this.ksClearValue = new GALRARIX.Options.KeySelect();
			this.ksPossessionNone = new GALRARIX.Options.KeySelect();
			this.ksPossessionTeam2 = new GALRARIX.Options.KeySelect();
			this.ksPossessionTeam1 = new GALRARIX.Options.KeySelect();
			this.ksPeriodMinus1 = new GALRARIX.Options.KeySelect();
			this.ksPeriodPlus1 = new GALRARIX.Options.KeySelect();
			this.ksShowGameClockTimeOfDay = new GALRARIX.Options.KeySelect();
			this.ksTimeout2 = new GALRARIX.Options.KeySelect();
			this.ksTimeout1 = new GALRARIX.Options.KeySelect();
			this.tabColors = new System.Windows.Forms.TabPage();
			this.csColorTeam2PlayerName = new GALRARIX.Options.ColorSelect();
			this.csColorTeam1PlayerName = new GALRARIX.Options.ColorSelect();
			this.csColorTeam2Score = new GALRARIX.Options.ColorSelect();
			this.csColorWeight = new GALRARIX.Options.ColorSelect();
			this.nsSelectedElementDisplayScreenThickness = new GALRARIX.Options.NumberSelect();
			this.lblSelectedElementDisplayScreenThickness = new System.Windows.Forms.Label();
			this.csSelectedElementDisplayScreenColor = new GALRARIX.Options.ColorSelect();
			this.csColorTeam1Name = new GALRARIX.Options.ColorSelect();
			this.csColorTeam2Name = new GALRARIX.Options.ColorSelect();
			this.btnColorsReset = new System.Windows.Forms.Button();
			this.csColorTeam1Score = new GALRARIX.Options.ColorSelect();
			this.csColorMatchNumber = new GALRARIX.Options.ColorSelect();
			this.csColorPeriod = new GALRARIX.Options.ColorSelect();
			this.csColorPeriodClock = new GALRARIX.Options.ColorSelect();
			this.csColorTextAndBorders = new GALRARIX.Options.ColorSelect();
			this.csColorNumberBackground = new GALRARIX.Options.ColorSelect();
			this.csColorBackground = new GALRARIX.Options.ColorSelect();
			this.chkSelectedElementDisplayScreenEnabled = new System.Windows.Forms.CheckBox();
			this.tabSounds = new System.Windows.Forms.TabPage();
			this.ssEndOfTimeout = new GALRARIX.Options.SoundSelect();
			this.ssEndOfPeriod = new GALRARIX.Options.SoundSelect();
			this.ssBuzzer = new GALRARIX.Options.SoundSelect();
			this.tabText = new System.Windows.Forms.TabPage();
			this.fsFontTeam2PlayerName = new GALRARIX.OptionsModularUI.FontSelect();
			this.fsFontTeam1PlayerName = new GALRARIX.OptionsModularUI.FontSelect();
			this.tsTextPeriodTime = new GALRARIX.Options.TextSelect();
			this.tsTextWeight = new GALRARIX.Options.TextSelect();
			this.lblFonts = new System.Windows.Forms.Label();
			this.lblText = new System.Windows.Forms.Label();
			this.fsFontScoreboardTitle = new GALRARIX.OptionsModularUI.FontSelect();
			this.btnFontReset = new System.Windows.Forms.Button();
			this.fsFontOtherFieldHeaders = new GALRARIX.OptionsModularUI.FontSelect();
			this.fsFontTeam2 = new GALRARIX.OptionsModularUI.FontSelect();
			this.fsFontTeam1 = new GALRARIX.OptionsModularUI.FontSelect();
			this.btnTextReset = new System.Windows.Forms.Button();
			this.tsTextMatchNumber = new GALRARIX.Options.TextSelect();
			this.tsTextPossession = new GALRARIX.Options.TextSelect();
			this.tsTextPeriod = new GALRARIX.Options.TextSelect();
			this.tabWebRemote = new System.Windows.Forms.TabPage();
			this.hrssWebRemote = new GALRARIX.HttpRemote2.HttpRemoteServerSelect();
			this.tabDataOutput = new System.Windows.Forms.TabPage();
			this.dosDataOutput = new GALRARIX.OptionsModularUI.DataOutputSelect();
			this.tabOther = new System.Windows.Forms.TabPage();
			this.lblOtherConfirm = new System.Windows.Forms.Label();
			this.chkConfirmCloseScoreboard = new System.Windows.Forms.CheckBox();
			this.chkConfirmPeriodTimeReset = new System.Windows.Forms.CheckBox();
			this.kdsKeyDebounce = new GALRARIX.OptionsModularUI.KeyDebounceSelect();
			this.psPictureTopRightPicture = new GALRARIX.Options.PictureSelect();
			this.psPictureTopLeftPicture = new GALRARIX.Options.PictureSelect();
			this.dtsDigitType = new GALRARIX.Options.DigitTypeSelect();
			this.cdsTopDisplayContent = new GALRARIX.OptionsModularUI.ContentDisplaySelect();
			this.ldNotices = new NoticeLog.LogDisplay();
			this.tabScoreBannerDisplay = new System.Windows.Forms.TabPage();
			this.ctlScoreBannerDisplaySettings = new GALRARIX.ScoreBanner.DisplaySettings();
			this.tabScoreBannerColors = new System.Windows.Forms.TabPage();
			this.tlpScoreBannerColors = new System.Windows.Forms.TableLayoutPanel();
			this.ctlScoreBannerColorSettings = new GALRARIX.ScoreBanner.ColorSettings();
			this.btnRegistration = new System.Windows.Forms.Button();
			this.btnUpgradeOptions = new System.Windows.Forms.Button();
			this.btnApply = new System.Windows.Forms.Button();
			this.TabControl1 = new System.Windows.Forms.TabControl();
			this.tcTabs.SuspendLayout();
			this.tabGameSetup.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength9).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength8).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength7).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength6).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength5).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength4).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength3).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength2).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.tsTimeout2).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.tsTimeout1).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength1).BeginInit();
			this.tabTeams.SuspendLayout();
			this.gbTeam2.SuspendLayout();
			this.gbTeam1.SuspendLayout();
			this.tabScreenConfiguration.SuspendLayout();
			this.tlpScreenConfiguration.SuspendLayout();
			this.tlpScreenConfigurationMain.SuspendLayout();
			this.gbBackgroundPictures.SuspendLayout();
			this.tlpScreenConfigurationItems.SuspendLayout();
			this.tabVideos.SuspendLayout();
			this.tabKeys.SuspendLayout();
			this.tabColors.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.nsSelectedElementDisplayScreenThickness).BeginInit();
			this.tabSounds.SuspendLayout();
			this.tabText.SuspendLayout();
			this.tabWebRemote.SuspendLayout();
			this.tabDataOutput.SuspendLayout();
			this.tabOther.SuspendLayout();
			this.tabScoreBannerDisplay.SuspendLayout();
			this.tabScoreBannerColors.SuspendLayout();
			this.tlpScoreBannerColors.SuspendLayout();
			this.TabControl1.SuspendLayout();
			this.SuspendLayout();
			//
			//btnOk
			//
			this.btnOk.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnOk.Location = new Point(718, 564);
			this.btnOk.Name = "btnOk";
			this.btnOk.Size = new Size(75, 23);
			this.btnOk.TabIndex = 3;
			this.btnOk.Text = "OK";
			this.btnOk.UseVisualStyleBackColor = true;
			//
			//btnCancel
			//
			this.btnCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnCancel.Location = new Point(799, 564);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.Size = new Size(75, 23);
			this.btnCancel.TabIndex = 4;
			this.btnCancel.Text = "Cancel";
			this.btnCancel.UseVisualStyleBackColor = true;
			//
			//ksPeriodClockReset
			//
			this.ksPeriodClockReset.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksPeriodClockReset.BackColor = Color.Transparent;
			this.ksPeriodClockReset.BackColorActive = Color.Yellow;
			this.ksPeriodClockReset.BoxWidth = 100;
			this.ksPeriodClockReset.KeyCode = Keys.None;
			this.ksPeriodClockReset.KeyLabel = "Reset period time:";
			this.ksPeriodClockReset.KeyName = null;
			this.ksPeriodClockReset.LabelWidth = 180L;
			this.ksPeriodClockReset.Location = new Point(612, 131);
			this.ksPeriodClockReset.Name = "ksPeriodClockReset";
			this.ksPeriodClockReset.RemoveButtonVisible = true;
			this.ksPeriodClockReset.Size = new Size(300, 20);
			this.ksPeriodClockReset.TabIndex = 18;
			//
			//psScoreboardLogo
			//
			this.psScoreboardLogo.BackColor = Color.Transparent;
			this.psScoreboardLogo.ButtonFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.psScoreboardLogo.ChangeButtonText = "Change";
			this.psScoreboardLogo.ClearButtonText = "Clear";
			this.psScoreboardLogo.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.psScoreboardLogo.Location = new Point(471, 172);
			this.psScoreboardLogo.Name = "psScoreboardLogo";
			this.psScoreboardLogo.Picture = null;
			this.psScoreboardLogo.PictureLabel = "Scoreboard logo:";
			this.psScoreboardLogo.PictureSize = new Size(75, 75);
			this.psScoreboardLogo.Size = new Size(138, 91);
			this.psScoreboardLogo.TabIndex = 9;
			//
			//chkShowIntroScreenAtStartup
			//
			this.chkShowIntroScreenAtStartup.AutoSize = true;
			this.chkShowIntroScreenAtStartup.Location = new Point(23, 439);
			this.chkShowIntroScreenAtStartup.Name = "chkShowIntroScreenAtStartup";
			this.chkShowIntroScreenAtStartup.Size = new Size(158, 17);
			this.chkShowIntroScreenAtStartup.TabIndex = 6;
			this.chkShowIntroScreenAtStartup.Text = "Show intro screen at startup";
			this.chkShowIntroScreenAtStartup.UseVisualStyleBackColor = true;
			//
			//tcTabs
			//
			this.tcTabs.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
			this.tcTabs.Controls.Add(this.tabGameSetup);
			this.tcTabs.Controls.Add(this.tabTeams);
			this.tcTabs.Controls.Add(this.tabScreenConfiguration);
			this.tcTabs.Controls.Add(this.tabVideos);
			this.tcTabs.Controls.Add(this.tabKeys);
			this.tcTabs.Controls.Add(this.tabColors);
			this.tcTabs.Controls.Add(this.tabSounds);
			this.tcTabs.Controls.Add(this.tabText);
			this.tcTabs.Controls.Add(this.tabWebRemote);
			this.tcTabs.Controls.Add(this.tabDataOutput);
			this.tcTabs.Controls.Add(this.tabOther);
			this.tcTabs.Location = new Point(12, 12);
			this.tcTabs.Name = "tcTabs";
			this.tcTabs.SelectedIndex = 0;
			this.tcTabs.Size = new Size(940, 546);
			this.tcTabs.TabIndex = 0;
			//
			//tabGameSetup
			//
			this.tabGameSetup.Controls.Add(this.chkUseTeamScores);
			this.tabGameSetup.Controls.Add(this.tsPeriodLength9);
			this.tabGameSetup.Controls.Add(this.tsPeriodLength8);
			this.tabGameSetup.Controls.Add(this.tsPeriodLength7);
			this.tabGameSetup.Controls.Add(this.tsPeriodLength6);
			this.tabGameSetup.Controls.Add(this.tsPeriodLength5);
			this.tabGameSetup.Controls.Add(this.tsPeriodLength4);
			this.tabGameSetup.Controls.Add(this.tsPeriodLength3);
			this.tabGameSetup.Controls.Add(this.tsPeriodLength2);
			this.tabGameSetup.Controls.Add(this.lblPeriodTimeDurations);
			this.tabGameSetup.Controls.Add(this.tsTimeout2);
			this.tabGameSetup.Controls.Add(this.tsTimeout1);
			this.tabGameSetup.Controls.Add(this.tsPeriodLength1);
			this.tabGameSetup.Controls.Add(this.cdsPeriodClockDirection);
			this.tabGameSetup.Controls.Add(this.Label3);
			this.tabGameSetup.Controls.Add(this.Label4);
			this.tabGameSetup.Location = new Point(4, 22);
			this.tabGameSetup.Name = "tabGameSetup";
			this.tabGameSetup.Padding = new Padding(3);
			this.tabGameSetup.Size = new Size(932, 520);
			this.tabGameSetup.TabIndex = 8;
			this.tabGameSetup.Text = "Game Setup";
			this.tabGameSetup.UseVisualStyleBackColor = true;
			//
			//chkUseTeamScores
			//
			this.chkUseTeamScores.AutoSize = true;
			this.chkUseTeamScores.Location = new Point(334, 64);
			this.chkUseTeamScores.Name = "chkUseTeamScores";
			this.chkUseTeamScores.Size = new Size(105, 17);
			this.chkUseTeamScores.TabIndex = 0;
			this.chkUseTeamScores.Text = "Use team scores";
			this.chkUseTeamScores.UseVisualStyleBackColor = true;
			//
			//tsPeriodLength9
			//
			this.tsPeriodLength9.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsPeriodLength9.BackColor = Color.Transparent;
			this.tsPeriodLength9.BoxWidthHours = 30;
			this.tsPeriodLength9.BoxWidthMinutes = 25;
			this.tsPeriodLength9.BoxWidthSeconds = 25;
			this.tsPeriodLength9.ButtonWidth = 20;
			this.tsPeriodLength9.ButtonWidthAutoSize = false;
			this.tsPeriodLength9.CanClear = false;
			this.tsPeriodLength9.IsEmpty = false;
			this.tsPeriodLength9.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsPeriodLength9.LabelWidth = 100L;
			this.tsPeriodLength9.Location = new Point(361, 385);
			this.tsPeriodLength9.MaxHours = 0L;
			this.tsPeriodLength9.MaxMinutes = 99L;
			this.tsPeriodLength9.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsPeriodLength9.MinHours = 0L;
			this.tsPeriodLength9.MinMinutes = 0L;
			this.tsPeriodLength9.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsPeriodLength9.Name = "tsPeriodLength9";
			this.tsPeriodLength9.SecondsDecimals = 0;
			this.tsPeriodLength9.ShowClearButton = false;
			this.tsPeriodLength9.Size = new Size(240, 20);
			this.tsPeriodLength9.TabIndex = 13;
			this.tsPeriodLength9.Time = TimeSpan.Parse("00:00:00");
			this.tsPeriodLength9.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsPeriodLength9.TimeLabel = "Period 9:";
			//
			//tsPeriodLength8
			//
			this.tsPeriodLength8.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsPeriodLength8.BackColor = Color.Transparent;
			this.tsPeriodLength8.BoxWidthHours = 30;
			this.tsPeriodLength8.BoxWidthMinutes = 25;
			this.tsPeriodLength8.BoxWidthSeconds = 25;
			this.tsPeriodLength8.ButtonWidth = 20;
			this.tsPeriodLength8.ButtonWidthAutoSize = false;
			this.tsPeriodLength8.CanClear = false;
			this.tsPeriodLength8.IsEmpty = false;
			this.tsPeriodLength8.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsPeriodLength8.LabelWidth = 100L;
			this.tsPeriodLength8.Location = new Point(361, 359);
			this.tsPeriodLength8.MaxHours = 0L;
			this.tsPeriodLength8.MaxMinutes = 99L;
			this.tsPeriodLength8.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsPeriodLength8.MinHours = 0L;
			this.tsPeriodLength8.MinMinutes = 0L;
			this.tsPeriodLength8.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsPeriodLength8.Name = "tsPeriodLength8";
			this.tsPeriodLength8.SecondsDecimals = 0;
			this.tsPeriodLength8.ShowClearButton = false;
			this.tsPeriodLength8.Size = new Size(240, 20);
			this.tsPeriodLength8.TabIndex = 12;
			this.tsPeriodLength8.Time = TimeSpan.Parse("00:00:00");
			this.tsPeriodLength8.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsPeriodLength8.TimeLabel = "Period 8:";
			//
			//tsPeriodLength7
			//
			this.tsPeriodLength7.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsPeriodLength7.BackColor = Color.Transparent;
			this.tsPeriodLength7.BoxWidthHours = 30;
			this.tsPeriodLength7.BoxWidthMinutes = 25;
			this.tsPeriodLength7.BoxWidthSeconds = 25;
			this.tsPeriodLength7.ButtonWidth = 20;
			this.tsPeriodLength7.ButtonWidthAutoSize = false;
			this.tsPeriodLength7.CanClear = false;
			this.tsPeriodLength7.IsEmpty = false;
			this.tsPeriodLength7.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsPeriodLength7.LabelWidth = 100L;
			this.tsPeriodLength7.Location = new Point(361, 333);
			this.tsPeriodLength7.MaxHours = 0L;
			this.tsPeriodLength7.MaxMinutes = 99L;
			this.tsPeriodLength7.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsPeriodLength7.MinHours = 0L;
			this.tsPeriodLength7.MinMinutes = 0L;
			this.tsPeriodLength7.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsPeriodLength7.Name = "tsPeriodLength7";
			this.tsPeriodLength7.SecondsDecimals = 0;
			this.tsPeriodLength7.ShowClearButton = false;
			this.tsPeriodLength7.Size = new Size(240, 20);
			this.tsPeriodLength7.TabIndex = 11;
			this.tsPeriodLength7.Time = TimeSpan.Parse("00:00:00");
			this.tsPeriodLength7.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsPeriodLength7.TimeLabel = "Period 7:";
			//
			//tsPeriodLength6
			//
			this.tsPeriodLength6.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsPeriodLength6.BackColor = Color.Transparent;
			this.tsPeriodLength6.BoxWidthHours = 30;
			this.tsPeriodLength6.BoxWidthMinutes = 25;
			this.tsPeriodLength6.BoxWidthSeconds = 25;
			this.tsPeriodLength6.ButtonWidth = 20;
			this.tsPeriodLength6.ButtonWidthAutoSize = false;
			this.tsPeriodLength6.CanClear = false;
			this.tsPeriodLength6.IsEmpty = false;
			this.tsPeriodLength6.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsPeriodLength6.LabelWidth = 100L;
			this.tsPeriodLength6.Location = new Point(361, 307);
			this.tsPeriodLength6.MaxHours = 0L;
			this.tsPeriodLength6.MaxMinutes = 99L;
			this.tsPeriodLength6.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsPeriodLength6.MinHours = 0L;
			this.tsPeriodLength6.MinMinutes = 0L;
			this.tsPeriodLength6.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsPeriodLength6.Name = "tsPeriodLength6";
			this.tsPeriodLength6.SecondsDecimals = 0;
			this.tsPeriodLength6.ShowClearButton = false;
			this.tsPeriodLength6.Size = new Size(240, 20);
			this.tsPeriodLength6.TabIndex = 10;
			this.tsPeriodLength6.Time = TimeSpan.Parse("00:00:00");
			this.tsPeriodLength6.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsPeriodLength6.TimeLabel = "Period 6:";
			//
			//tsPeriodLength5
			//
			this.tsPeriodLength5.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsPeriodLength5.BackColor = Color.Transparent;
			this.tsPeriodLength5.BoxWidthHours = 30;
			this.tsPeriodLength5.BoxWidthMinutes = 25;
			this.tsPeriodLength5.BoxWidthSeconds = 25;
			this.tsPeriodLength5.ButtonWidth = 20;
			this.tsPeriodLength5.ButtonWidthAutoSize = false;
			this.tsPeriodLength5.CanClear = false;
			this.tsPeriodLength5.IsEmpty = false;
			this.tsPeriodLength5.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsPeriodLength5.LabelWidth = 100L;
			this.tsPeriodLength5.Location = new Point(361, 281);
			this.tsPeriodLength5.MaxHours = 0L;
			this.tsPeriodLength5.MaxMinutes = 99L;
			this.tsPeriodLength5.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsPeriodLength5.MinHours = 0L;
			this.tsPeriodLength5.MinMinutes = 0L;
			this.tsPeriodLength5.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsPeriodLength5.Name = "tsPeriodLength5";
			this.tsPeriodLength5.SecondsDecimals = 0;
			this.tsPeriodLength5.ShowClearButton = false;
			this.tsPeriodLength5.Size = new Size(240, 20);
			this.tsPeriodLength5.TabIndex = 9;
			this.tsPeriodLength5.Time = TimeSpan.Parse("00:00:00");
			this.tsPeriodLength5.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsPeriodLength5.TimeLabel = "Period 5:";
			//
			//tsPeriodLength4
			//
			this.tsPeriodLength4.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsPeriodLength4.BackColor = Color.Transparent;
			this.tsPeriodLength4.BoxWidthHours = 30;
			this.tsPeriodLength4.BoxWidthMinutes = 25;
			this.tsPeriodLength4.BoxWidthSeconds = 25;
			this.tsPeriodLength4.ButtonWidth = 20;
			this.tsPeriodLength4.ButtonWidthAutoSize = false;
			this.tsPeriodLength4.CanClear = false;
			this.tsPeriodLength4.IsEmpty = false;
			this.tsPeriodLength4.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsPeriodLength4.LabelWidth = 100L;
			this.tsPeriodLength4.Location = new Point(361, 255);
			this.tsPeriodLength4.MaxHours = 0L;
			this.tsPeriodLength4.MaxMinutes = 99L;
			this.tsPeriodLength4.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsPeriodLength4.MinHours = 0L;
			this.tsPeriodLength4.MinMinutes = 0L;
			this.tsPeriodLength4.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsPeriodLength4.Name = "tsPeriodLength4";
			this.tsPeriodLength4.SecondsDecimals = 0;
			this.tsPeriodLength4.ShowClearButton = false;
			this.tsPeriodLength4.Size = new Size(240, 20);
			this.tsPeriodLength4.TabIndex = 8;
			this.tsPeriodLength4.Time = TimeSpan.Parse("00:00:00");
			this.tsPeriodLength4.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsPeriodLength4.TimeLabel = "Period 4:";
			//
			//tsPeriodLength3
			//
			this.tsPeriodLength3.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsPeriodLength3.BackColor = Color.Transparent;
			this.tsPeriodLength3.BoxWidthHours = 30;
			this.tsPeriodLength3.BoxWidthMinutes = 25;
			this.tsPeriodLength3.BoxWidthSeconds = 25;
			this.tsPeriodLength3.ButtonWidth = 20;
			this.tsPeriodLength3.ButtonWidthAutoSize = false;
			this.tsPeriodLength3.CanClear = false;
			this.tsPeriodLength3.IsEmpty = false;
			this.tsPeriodLength3.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsPeriodLength3.LabelWidth = 100L;
			this.tsPeriodLength3.Location = new Point(361, 229);
			this.tsPeriodLength3.MaxHours = 0L;
			this.tsPeriodLength3.MaxMinutes = 99L;
			this.tsPeriodLength3.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsPeriodLength3.MinHours = 0L;
			this.tsPeriodLength3.MinMinutes = 0L;
			this.tsPeriodLength3.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsPeriodLength3.Name = "tsPeriodLength3";
			this.tsPeriodLength3.SecondsDecimals = 0;
			this.tsPeriodLength3.ShowClearButton = false;
			this.tsPeriodLength3.Size = new Size(240, 20);
			this.tsPeriodLength3.TabIndex = 7;
			this.tsPeriodLength3.Time = TimeSpan.Parse("00:00:00");
			this.tsPeriodLength3.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsPeriodLength3.TimeLabel = "Period 3:";
			//
			//tsPeriodLength2
			//
			this.tsPeriodLength2.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsPeriodLength2.BackColor = Color.Transparent;
			this.tsPeriodLength2.BoxWidthHours = 30;
			this.tsPeriodLength2.BoxWidthMinutes = 25;
			this.tsPeriodLength2.BoxWidthSeconds = 25;
			this.tsPeriodLength2.ButtonWidth = 20;
			this.tsPeriodLength2.ButtonWidthAutoSize = false;
			this.tsPeriodLength2.CanClear = false;
			this.tsPeriodLength2.IsEmpty = false;
			this.tsPeriodLength2.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsPeriodLength2.LabelWidth = 100L;
			this.tsPeriodLength2.Location = new Point(361, 203);
			this.tsPeriodLength2.MaxHours = 0L;
			this.tsPeriodLength2.MaxMinutes = 99L;
			this.tsPeriodLength2.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsPeriodLength2.MinHours = 0L;
			this.tsPeriodLength2.MinMinutes = 0L;
			this.tsPeriodLength2.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsPeriodLength2.Name = "tsPeriodLength2";
			this.tsPeriodLength2.SecondsDecimals = 0;
			this.tsPeriodLength2.ShowClearButton = false;
			this.tsPeriodLength2.Size = new Size(240, 20);
			this.tsPeriodLength2.TabIndex = 6;
			this.tsPeriodLength2.Time = TimeSpan.Parse("00:00:00");
			this.tsPeriodLength2.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsPeriodLength2.TimeLabel = "Period 2:";
			//
			//lblPeriodTimeDurations
			//
			this.lblPeriodTimeDurations.AutoSize = true;
			this.lblPeriodTimeDurations.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.lblPeriodTimeDurations.Location = new Point(331, 158);
			this.lblPeriodTimeDurations.Name = "lblPeriodTimeDurations";
			this.lblPeriodTimeDurations.Size = new Size(130, 13);
			this.lblPeriodTimeDurations.TabIndex = 2;
			this.lblPeriodTimeDurations.Text = "Period time durations:";
			//
			//tsTimeout2
			//
			this.tsTimeout2.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTimeout2.BackColor = Color.Transparent;
			this.tsTimeout2.BoxWidthHours = 30;
			this.tsTimeout2.BoxWidthMinutes = 25;
			this.tsTimeout2.BoxWidthSeconds = 25;
			this.tsTimeout2.ButtonWidth = 20;
			this.tsTimeout2.ButtonWidthAutoSize = false;
			this.tsTimeout2.CanClear = false;
			this.tsTimeout2.IsEmpty = false;
			this.tsTimeout2.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTimeout2.LabelWidth = 130L;
			this.tsTimeout2.Location = new Point(331, 437);
			this.tsTimeout2.MaxHours = 0L;
			this.tsTimeout2.MaxMinutes = 99L;
			this.tsTimeout2.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsTimeout2.MinHours = 0L;
			this.tsTimeout2.MinMinutes = 0L;
			this.tsTimeout2.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsTimeout2.Name = "tsTimeout2";
			this.tsTimeout2.SecondsDecimals = 0;
			this.tsTimeout2.ShowClearButton = false;
			this.tsTimeout2.Size = new Size(270, 20);
			this.tsTimeout2.TabIndex = 15;
			this.tsTimeout2.Time = TimeSpan.Parse("00:00:00");
			this.tsTimeout2.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTimeout2.TimeLabel = "Timeout 2 duration:";
			//
			//tsTimeout1
			//
			this.tsTimeout1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTimeout1.BackColor = Color.Transparent;
			this.tsTimeout1.BoxWidthHours = 30;
			this.tsTimeout1.BoxWidthMinutes = 25;
			this.tsTimeout1.BoxWidthSeconds = 25;
			this.tsTimeout1.ButtonWidth = 20;
			this.tsTimeout1.ButtonWidthAutoSize = false;
			this.tsTimeout1.CanClear = false;
			this.tsTimeout1.IsEmpty = false;
			this.tsTimeout1.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTimeout1.LabelWidth = 130L;
			this.tsTimeout1.Location = new Point(331, 411);
			this.tsTimeout1.MaxHours = 0L;
			this.tsTimeout1.MaxMinutes = 99L;
			this.tsTimeout1.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsTimeout1.MinHours = 0L;
			this.tsTimeout1.MinMinutes = 0L;
			this.tsTimeout1.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsTimeout1.Name = "tsTimeout1";
			this.tsTimeout1.SecondsDecimals = 0;
			this.tsTimeout1.ShowClearButton = false;
			this.tsTimeout1.Size = new Size(270, 20);
			this.tsTimeout1.TabIndex = 14;
			this.tsTimeout1.Time = TimeSpan.Parse("00:00:00");
			this.tsTimeout1.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTimeout1.TimeLabel = "Timeout 1 duration:";
			//
			//tsPeriodLength1
			//
			this.tsPeriodLength1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsPeriodLength1.BackColor = Color.Transparent;
			this.tsPeriodLength1.BoxWidthHours = 30;
			this.tsPeriodLength1.BoxWidthMinutes = 25;
			this.tsPeriodLength1.BoxWidthSeconds = 25;
			this.tsPeriodLength1.ButtonWidth = 20;
			this.tsPeriodLength1.ButtonWidthAutoSize = false;
			this.tsPeriodLength1.CanClear = false;
			this.tsPeriodLength1.IsEmpty = false;
			this.tsPeriodLength1.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsPeriodLength1.LabelWidth = 100L;
			this.tsPeriodLength1.Location = new Point(361, 177);
			this.tsPeriodLength1.MaxHours = 0L;
			this.tsPeriodLength1.MaxMinutes = 99L;
			this.tsPeriodLength1.MaxSeconds = new decimal(new int[] {
				59,
				0,
				0,
				0
			});
			this.tsPeriodLength1.MinHours = 0L;
			this.tsPeriodLength1.MinMinutes = 0L;
			this.tsPeriodLength1.MinSeconds = new decimal(new int[] {
				0,
				0,
				0,
				0
			});
			this.tsPeriodLength1.Name = "tsPeriodLength1";
			this.tsPeriodLength1.SecondsDecimals = 0;
			this.tsPeriodLength1.ShowClearButton = false;
			this.tsPeriodLength1.Size = new Size(240, 20);
			this.tsPeriodLength1.TabIndex = 5;
			this.tsPeriodLength1.Time = TimeSpan.Parse("00:00:00");
			this.tsPeriodLength1.TimeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsPeriodLength1.TimeLabel = "Period 1:";
			//
			//cdsPeriodClockDirection
			//
			this.cdsPeriodClockDirection.BackColor = Color.Transparent;
			this.cdsPeriodClockDirection.BoxWidth = 70;
			this.cdsPeriodClockDirection.ClockDirectionLabel = "Period time direction:";
			this.cdsPeriodClockDirection.ClockDirectionSetting = GALRARIX.Timing.TimeKeeper.CountDirectionEnum.Down;
			this.cdsPeriodClockDirection.LabelWidth = 140L;
			this.cdsPeriodClockDirection.Location = new Point(331, 115);
			this.cdsPeriodClockDirection.Name = "cdsPeriodClockDirection";
			this.cdsPeriodClockDirection.Size = new Size(210, 21);
			this.cdsPeriodClockDirection.TabIndex = 1;
			//
			//Label3
			//
			this.Label3.AutoSize = true;
			this.Label3.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.Label3.Location = new Point(468, 158);
			this.Label3.Name = "Label3";
			this.Label3.Size = new Size(51, 13);
			this.Label3.TabIndex = 3;
			this.Label3.Text = "Minutes";
			//
			//Label4
			//
			this.Label4.AutoSize = true;
			this.Label4.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.Label4.Location = new Point(541, 158);
			this.Label4.Name = "Label4";
			this.Label4.Size = new Size(56, 13);
			this.Label4.TabIndex = 4;
			this.Label4.Text = "Seconds";
			//
			//tabTeams
			//
			this.tabTeams.Controls.Add(this.tsTeamNameTeam2);
			this.tabTeams.Controls.Add(this.tsTeamNameTeam1);
			this.tabTeams.Controls.Add(this.tsTeam2Player);
			this.tabTeams.Controls.Add(this.tsTeam1Player);
			this.tabTeams.Controls.Add(this.btnTeam2Import);
			this.tabTeams.Controls.Add(this.btnTeam2Export);
			this.tabTeams.Controls.Add(this.gbTeam2);
			this.tabTeams.Controls.Add(this.btnTeam1Import);
			this.tabTeams.Controls.Add(this.btnTeam1Export);
			this.tabTeams.Controls.Add(this.gbTeam1);
			this.tabTeams.Location = new Point(4, 22);
			this.tabTeams.Name = "tabTeams";
			this.tabTeams.Size = new Size(932, 520);
			this.tabTeams.TabIndex = 6;
			this.tabTeams.Text = "Teams";
			this.tabTeams.UseVisualStyleBackColor = true;
			//
			//tsTeamNameTeam2
			//
			this.tsTeamNameTeam2.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTeamNameTeam2.BackColor = Color.Transparent;
			this.tsTeamNameTeam2.BoxFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTeamNameTeam2.BoxWidth = 140L;
			this.tsTeamNameTeam2.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTeamNameTeam2.LabelWidth = 140L;
			this.tsTeamNameTeam2.Location = new Point(507, 176);
			this.tsTeamNameTeam2.MaxLength = 24;
			this.tsTeamNameTeam2.Name = "tsTeamNameTeam2";
			this.tsTeamNameTeam2.SelectionLength = 0;
			this.tsTeamNameTeam2.SelectionStart = 0;
			this.tsTeamNameTeam2.Size = new Size(280, 20);
			this.tsTeamNameTeam2.TabIndex = 3;
			this.tsTeamNameTeam2.Text = null;
			this.tsTeamNameTeam2.TextLabel = "Team 2 name:";
			this.tsTeamNameTeam2.UseSystemPasswordChar = false;
			//
			//tsTeamNameTeam1
			//
			this.tsTeamNameTeam1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTeamNameTeam1.BackColor = Color.Transparent;
			this.tsTeamNameTeam1.BoxFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTeamNameTeam1.BoxWidth = 140L;
			this.tsTeamNameTeam1.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTeamNameTeam1.LabelWidth = 140L;
			this.tsTeamNameTeam1.Location = new Point(145, 176);
			this.tsTeamNameTeam1.MaxLength = 24;
			this.tsTeamNameTeam1.Name = "tsTeamNameTeam1";
			this.tsTeamNameTeam1.SelectionLength = 0;
			this.tsTeamNameTeam1.SelectionStart = 0;
			this.tsTeamNameTeam1.Size = new Size(280, 20);
			this.tsTeamNameTeam1.TabIndex = 1;
			this.tsTeamNameTeam1.Text = null;
			this.tsTeamNameTeam1.TextLabel = "Team 1 name:";
			this.tsTeamNameTeam1.UseSystemPasswordChar = false;
			//
			//tsTeam2Player
			//
			this.tsTeam2Player.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTeam2Player.BackColor = Color.Transparent;
			this.tsTeam2Player.BoxFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTeam2Player.BoxWidth = 140L;
			this.tsTeam2Player.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTeam2Player.LabelWidth = 140L;
			this.tsTeam2Player.Location = new Point(507, 104);
			this.tsTeam2Player.MaxLength = 20;
			this.tsTeam2Player.Name = "tsTeam2Player";
			this.tsTeam2Player.SelectionLength = 0;
			this.tsTeam2Player.SelectionStart = 0;
			this.tsTeam2Player.Size = new Size(280, 20);
			this.tsTeam2Player.TabIndex = 2;
			this.tsTeam2Player.Text = null;
			this.tsTeam2Player.TextLabel = "Team 2 wrestler name:";
			this.tsTeam2Player.UseSystemPasswordChar = false;
			//
			//tsTeam1Player
			//
			this.tsTeam1Player.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTeam1Player.BackColor = Color.Transparent;
			this.tsTeam1Player.BoxFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTeam1Player.BoxWidth = 140L;
			this.tsTeam1Player.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTeam1Player.LabelWidth = 140L;
			this.tsTeam1Player.Location = new Point(145, 104);
			this.tsTeam1Player.MaxLength = 20;
			this.tsTeam1Player.Name = "tsTeam1Player";
			this.tsTeam1Player.SelectionLength = 0;
			this.tsTeam1Player.SelectionStart = 0;
			this.tsTeam1Player.Size = new Size(280, 20);
			this.tsTeam1Player.TabIndex = 0;
			this.tsTeam1Player.Text = null;
			this.tsTeam1Player.TextLabel = "Team 1 wrestler name:";
			this.tsTeam1Player.UseSystemPasswordChar = false;
			//
			//btnTeam2Import
			//
			this.btnTeam2Import.Location = new Point(685, 248);
			this.btnTeam2Import.Name = "btnTeam2Import";
			this.btnTeam2Import.Size = new Size(56, 23);
			this.btnTeam2Import.TabIndex = 7;
			this.btnTeam2Import.Text = "Import";
			this.btnTeam2Import.UseVisualStyleBackColor = true;
			this.btnTeam2Import.Visible = false;
			//
			//btnTeam2Export
			//
			this.btnTeam2Export.Location = new Point(624, 248);
			this.btnTeam2Export.Name = "btnTeam2Export";
			this.btnTeam2Export.Size = new Size(56, 23);
			this.btnTeam2Export.TabIndex = 6;
			this.btnTeam2Export.Text = "Export";
			this.btnTeam2Export.UseVisualStyleBackColor = true;
			this.btnTeam2Export.Visible = false;
			//
			//gbTeam2
			//
			this.gbTeam2.Controls.Add(this.psTeamLogoTeam2);
			this.gbTeam2.Location = new Point(536, 253);
			this.gbTeam2.Name = "gbTeam2";
			this.gbTeam2.Size = new Size(222, 69);
			this.gbTeam2.TabIndex = 5;
			this.gbTeam2.TabStop = false;
			this.gbTeam2.Text = "Team 2:";
			this.gbTeam2.Visible = false;
			//
			//psTeamLogoTeam2
			//
			this.psTeamLogoTeam2.BackColor = Color.Transparent;
			this.psTeamLogoTeam2.ButtonFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.psTeamLogoTeam2.ChangeButtonText = "Change";
			this.psTeamLogoTeam2.ClearButtonText = "Clear";
			this.psTeamLogoTeam2.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.psTeamLogoTeam2.Location = new Point(17, 58);
			this.psTeamLogoTeam2.Name = "psTeamLogoTeam2";
			this.psTeamLogoTeam2.Picture = null;
			this.psTeamLogoTeam2.PictureLabel = "Logo:";
			this.psTeamLogoTeam2.PictureSize = new Size(125, 125);
			this.psTeamLogoTeam2.Size = new Size(188, 141);
			this.psTeamLogoTeam2.TabIndex = 1;
			this.psTeamLogoTeam2.Visible = false;
			//
			//btnTeam1Import
			//
			this.btnTeam1Import.Location = new Point(323, 248);
			this.btnTeam1Import.Name = "btnTeam1Import";
			this.btnTeam1Import.Size = new Size(56, 23);
			this.btnTeam1Import.TabIndex = 3;
			this.btnTeam1Import.Text = "Import";
			this.btnTeam1Import.UseVisualStyleBackColor = true;
			this.btnTeam1Import.Visible = false;
			//
			//btnTeam1Export
			//
			this.btnTeam1Export.Location = new Point(262, 248);
			this.btnTeam1Export.Name = "btnTeam1Export";
			this.btnTeam1Export.Size = new Size(56, 23);
			this.btnTeam1Export.TabIndex = 2;
			this.btnTeam1Export.Text = "Export";
			this.btnTeam1Export.UseVisualStyleBackColor = true;
			this.btnTeam1Export.Visible = false;
			//
			//gbTeam1
			//
			this.gbTeam1.Controls.Add(this.psTeamLogoTeam1);
			this.gbTeam1.Location = new Point(174, 253);
			this.gbTeam1.Name = "gbTeam1";
			this.gbTeam1.Size = new Size(222, 69);
			this.gbTeam1.TabIndex = 1;
			this.gbTeam1.TabStop = false;
			this.gbTeam1.Text = "Team 1:";
			this.gbTeam1.Visible = false;
			//
			//psTeamLogoTeam1
			//
			this.psTeamLogoTeam1.BackColor = Color.Transparent;
			this.psTeamLogoTeam1.ButtonFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.psTeamLogoTeam1.ChangeButtonText = "Change";
			this.psTeamLogoTeam1.ClearButtonText = "Clear";
			this.psTeamLogoTeam1.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.psTeamLogoTeam1.Location = new Point(17, 58);
			this.psTeamLogoTeam1.Name = "psTeamLogoTeam1";
			this.psTeamLogoTeam1.Picture = null;
			this.psTeamLogoTeam1.PictureLabel = "Logo:";
			this.psTeamLogoTeam1.PictureSize = new Size(125, 125);
			this.psTeamLogoTeam1.Size = new Size(188, 141);
			this.psTeamLogoTeam1.TabIndex = 1;
			this.psTeamLogoTeam1.Visible = false;
			//
			//tabScreenConfiguration
			//
			this.tabScreenConfiguration.Controls.Add(this.tlpScreenConfiguration);
			this.tabScreenConfiguration.Location = new Point(4, 22);
			this.tabScreenConfiguration.Name = "tabScreenConfiguration";
			this.tabScreenConfiguration.Size = new Size(932, 520);
			this.tabScreenConfiguration.TabIndex = 3;
			this.tabScreenConfiguration.Text = "Screen Configuration";
			this.tabScreenConfiguration.UseVisualStyleBackColor = true;
			//
			//tlpScreenConfiguration
			//
			this.tlpScreenConfiguration.ColumnCount = 1;
			this.tlpScreenConfiguration.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100.0F));
			this.tlpScreenConfiguration.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 20.0F));
			this.tlpScreenConfiguration.Controls.Add(this.tlpScreenConfigurationMain, 0, 0);
			this.tlpScreenConfiguration.Dock = DockStyle.Fill;
			this.tlpScreenConfiguration.Location = new Point(0, 0);
			this.tlpScreenConfiguration.Name = "tlpScreenConfiguration";
			this.tlpScreenConfiguration.RowCount = 1;
			this.tlpScreenConfiguration.RowStyles.Add(new RowStyle(SizeType.Percent, 100.0F));
			this.tlpScreenConfiguration.RowStyles.Add(new RowStyle(SizeType.Absolute, 74.0F));
			this.tlpScreenConfiguration.Size = new Size(932, 520);
			this.tlpScreenConfiguration.TabIndex = 0;
			//
			//tlpScreenConfigurationMain
			//
			this.tlpScreenConfigurationMain.Anchor = AnchorStyles.Top;
			this.tlpScreenConfigurationMain.AutoSize = true;
			this.tlpScreenConfigurationMain.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			this.tlpScreenConfigurationMain.ColumnCount = 1;
			this.tlpScreenConfigurationMain.ColumnStyles.Add(new ColumnStyle());
			this.tlpScreenConfigurationMain.Controls.Add(this.gbBackgroundPictures, 0, 1);
			this.tlpScreenConfigurationMain.Controls.Add(this.tlpScreenConfigurationItems, 0, 0);
			this.tlpScreenConfigurationMain.Location = new Point(381, 0);
			this.tlpScreenConfigurationMain.Margin = new Padding(0);
			this.tlpScreenConfigurationMain.Name = "tlpScreenConfigurationMain";
			this.tlpScreenConfigurationMain.RowCount = 2;
			this.tlpScreenConfigurationMain.RowStyles.Add(new RowStyle());
			this.tlpScreenConfigurationMain.RowStyles.Add(new RowStyle());
			this.tlpScreenConfigurationMain.Size = new Size(170, 335);
			this.tlpScreenConfigurationMain.TabIndex = 0;
			//
			//gbBackgroundPictures
			//
			this.gbBackgroundPictures.Anchor = AnchorStyles.Top;
			this.gbBackgroundPictures.Controls.Add(this.psPictureBackgroundPictureDisplayScreen);
			this.gbBackgroundPictures.Location = new Point(1, 199);
			this.gbBackgroundPictures.Margin = new Padding(0, 30, 0, 0);
			this.gbBackgroundPictures.Name = "gbBackgroundPictures";
			this.gbBackgroundPictures.Size = new Size(168, 136);
			this.gbBackgroundPictures.TabIndex = 1;
			this.gbBackgroundPictures.TabStop = false;
			this.gbBackgroundPictures.Text = "Screen background pictures:";
			//
			//psPictureBackgroundPictureDisplayScreen
			//
			this.psPictureBackgroundPictureDisplayScreen.BackColor = Color.Transparent;
			this.psPictureBackgroundPictureDisplayScreen.ButtonFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.psPictureBackgroundPictureDisplayScreen.ChangeButtonText = "Change";
			this.psPictureBackgroundPictureDisplayScreen.ClearButtonText = "Clear";
			this.psPictureBackgroundPictureDisplayScreen.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.psPictureBackgroundPictureDisplayScreen.Location = new Point(15, 30);
			this.psPictureBackgroundPictureDisplayScreen.Name = "psPictureBackgroundPictureDisplayScreen";
			this.psPictureBackgroundPictureDisplayScreen.Picture = null;
			this.psPictureBackgroundPictureDisplayScreen.PictureLabel = "Display Screen:";
			this.psPictureBackgroundPictureDisplayScreen.PictureSize = new Size(75, 75);
			this.psPictureBackgroundPictureDisplayScreen.Size = new Size(138, 91);
			this.psPictureBackgroundPictureDisplayScreen.TabIndex = 0;
			//
			//tlpScreenConfigurationItems
			//
			this.tlpScreenConfigurationItems.Anchor = AnchorStyles.Top;
			this.tlpScreenConfigurationItems.AutoSize = true;
			this.tlpScreenConfigurationItems.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			this.tlpScreenConfigurationItems.ColumnCount = 1;
			this.tlpScreenConfigurationItems.ColumnStyles.Add(new ColumnStyle());
			this.tlpScreenConfigurationItems.Controls.Add(this.pssScreens, 0, 0);
			this.tlpScreenConfigurationItems.Controls.Add(this.chkShowScoreBanner, 0, 1);
			this.tlpScreenConfigurationItems.Location = new Point(3, 3);
			this.tlpScreenConfigurationItems.Name = "tlpScreenConfigurationItems";
			this.tlpScreenConfigurationItems.RowCount = 2;
			this.tlpScreenConfigurationItems.RowStyles.Add(new RowStyle());
			this.tlpScreenConfigurationItems.RowStyles.Add(new RowStyle());
			this.tlpScreenConfigurationItems.Size = new Size(164, 163);
			this.tlpScreenConfigurationItems.TabIndex = 0;
			//
			//pssScreens
			//
			this.pssScreens.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			this.pssScreens.Location = new Point(3, 20);
			this.pssScreens.Margin = new Padding(3, 20, 3, 20);
			this.pssScreens.Name = "pssScreens";
			this.pssScreens.Size = new Size(100, 100);
			this.pssScreens.TabIndex = 0;
			//
			//chkShowScoreBanner
			//
			this.chkShowScoreBanner.AutoSize = true;
			this.chkShowScoreBanner.Location = new Point(3, 143);
			this.chkShowScoreBanner.Name = "chkShowScoreBanner";
			this.chkShowScoreBanner.Size = new Size(158, 17);
			this.chkShowScoreBanner.TabIndex = 1;
			this.chkShowScoreBanner.Text = "Show Score Banner Screen";
			this.chkShowScoreBanner.UseVisualStyleBackColor = true;
			this.chkShowScoreBanner.Visible = false;
			//
			//tabVideos
			//
			this.tabVideos.Controls.Add(this.chkVideosEnabled);
			this.tabVideos.Controls.Add(this.vpsVideoPlayer);
			this.tabVideos.Location = new Point(4, 22);
			this.tabVideos.Name = "tabVideos";
			this.tabVideos.Size = new Size(932, 520);
			this.tabVideos.TabIndex = 7;
			this.tabVideos.Text = "Videos";
			this.tabVideos.UseVisualStyleBackColor = true;
			//
			//chkVideosEnabled
			//
			this.chkVideosEnabled.AutoSize = true;
			this.chkVideosEnabled.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.chkVideosEnabled.Location = new Point(279, 31);
			this.chkVideosEnabled.Name = "chkVideosEnabled";
			this.chkVideosEnabled.Size = new Size(106, 17);
			this.chkVideosEnabled.TabIndex = 0;
			this.chkVideosEnabled.Text = "Enable videos";
			this.chkVideosEnabled.UseVisualStyleBackColor = true;
			//
			//vpsVideoPlayer
			//
			this.vpsVideoPlayer.BackColor = Color.Transparent;
			this.vpsVideoPlayer.Location = new Point(309, 65);
			this.vpsVideoPlayer.Name = "vpsVideoPlayer";
			this.vpsVideoPlayer.Options = null;
			this.vpsVideoPlayer.ProgramName = null;
			this.vpsVideoPlayer.Size = new Size(314, 369);
			this.vpsVideoPlayer.TabIndex = 1;
			//
			//tabKeys
			//
			this.tabKeys.Controls.Add(this.lblKeysMatchNumberWeight);
			this.tabKeys.Controls.Add(this.ksShowCorrectionScreen);
			this.tabKeys.Controls.Add(this.ksPeriodClockStop);
			this.tabKeys.Controls.Add(this.ksPeriodClockStart);
			this.tabKeys.Controls.Add(this.btnKeysPrint);
			this.tabKeys.Controls.Add(this.btnKeysReset);
			this.tabKeys.Controls.Add(this.lblKeysOther);
			this.tabKeys.Controls.Add(this.lblKeysPossession);
			this.tabKeys.Controls.Add(this.lblKeysPeriod);
			this.tabKeys.Controls.Add(this.lblKeysClock);
			this.tabKeys.Controls.Add(this.lblKeysClick);
			this.tabKeys.Controls.Add(this.lblKeysTeam2);
			this.tabKeys.Controls.Add(this.lblKeysTeam1);
			this.tabKeys.Controls.Add(this.ksTeam2TeamScoreMinus1);
			this.tabKeys.Controls.Add(this.ksTeam2TeamScorePlus1);
			this.tabKeys.Controls.Add(this.ksWeightMinus1);
			this.tabKeys.Controls.Add(this.ksWeightPlus1);
			this.tabKeys.Controls.Add(this.ksTeam2PlayerScoreMinus1);
			this.tabKeys.Controls.Add(this.ksTeam2PlayerScorePlus3);
			this.tabKeys.Controls.Add(this.ksTeam2PlayerScorePlus2);
			this.tabKeys.Controls.Add(this.ksTeam2PlayerScorePlus1);
			this.tabKeys.Controls.Add(this.ksTeam1TeamScoreMinus1);
			this.tabKeys.Controls.Add(this.ksTeam1TeamScorePlus1);
			this.tabKeys.Controls.Add(this.ksMatchNumberMinus1);
			this.tabKeys.Controls.Add(this.ksMatchNumberPlus1);
			this.tabKeys.Controls.Add(this.ksTeam1PlayerScoreMinus1);
			this.tabKeys.Controls.Add(this.ksTeam1PlayerScorePlus3);
			this.tabKeys.Controls.Add(this.ksTeam1PlayerScorePlus2);
			this.tabKeys.Controls.Add(this.ksTeam1PlayerScorePlus1);
			this.tabKeys.Controls.Add(this.ksShowScoreboard);
			this.tabKeys.Controls.Add(this.ksBuzzerSound);
			this.tabKeys.Controls.Add(this.ksNewMatch);
			this.tabKeys.Controls.Add(this.ksClearValue);
			this.tabKeys.Controls.Add(this.ksPossessionNone);
			this.tabKeys.Controls.Add(this.ksPossessionTeam2);
			this.tabKeys.Controls.Add(this.ksPossessionTeam1);
			this.tabKeys.Controls.Add(this.ksPeriodMinus1);
			this.tabKeys.Controls.Add(this.ksPeriodPlus1);
			this.tabKeys.Controls.Add(this.ksShowGameClockTimeOfDay);
			this.tabKeys.Controls.Add(this.ksTimeout2);
			this.tabKeys.Controls.Add(this.ksTimeout1);
			this.tabKeys.Controls.Add(this.ksPeriodClockReset);
			this.tabKeys.Location = new Point(4, 22);
			this.tabKeys.Name = "tabKeys";
			this.tabKeys.Padding = new Padding(3);
			this.tabKeys.Size = new Size(932, 520);
			this.tabKeys.TabIndex = 0;
			this.tabKeys.Text = "Keys";
			this.tabKeys.UseVisualStyleBackColor = true;
			//
			//lblKeysMatchNumberWeight
			//
			this.lblKeysMatchNumberWeight.AutoSize = true;
			this.lblKeysMatchNumberWeight.Font = new Font("Microsoft Sans Serif", 12.0F, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point, 0);
			this.lblKeysMatchNumberWeight.Location = new Point(56, 277);
			this.lblKeysMatchNumberWeight.Name = "lblKeysMatchNumberWeight";
			this.lblKeysMatchNumberWeight.Size = new Size(129, 20);
			this.lblKeysMatchNumberWeight.TabIndex = 22;
			this.lblKeysMatchNumberWeight.Text = "Match / Weight";
			//
			//ksShowCorrectionScreen
			//
			this.ksShowCorrectionScreen.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksShowCorrectionScreen.BackColor = Color.Transparent;
			this.ksShowCorrectionScreen.BackColorActive = Color.Yellow;
			this.ksShowCorrectionScreen.BoxWidth = 100;
			this.ksShowCorrectionScreen.KeyCode = Keys.None;
			this.ksShowCorrectionScreen.KeyLabel = "Show Correction Screen:";
			this.ksShowCorrectionScreen.KeyName = null;
			this.ksShowCorrectionScreen.LabelWidth = 160L;
			this.ksShowCorrectionScreen.Location = new Point(632, 412);
			this.ksShowCorrectionScreen.Name = "ksShowCorrectionScreen";
			this.ksShowCorrectionScreen.RemoveButtonVisible = true;
			this.ksShowCorrectionScreen.Size = new Size(280, 20);
			this.ksShowCorrectionScreen.TabIndex = 35;
			//
			//ksPeriodClockStop
			//
			this.ksPeriodClockStop.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksPeriodClockStop.BackColor = Color.Transparent;
			this.ksPeriodClockStop.BackColorActive = Color.Yellow;
			this.ksPeriodClockStop.BoxWidth = 100;
			this.ksPeriodClockStop.KeyCode = Keys.None;
			this.ksPeriodClockStop.KeyLabel = "Stop period time:";
			this.ksPeriodClockStop.KeyName = null;
			this.ksPeriodClockStop.LabelWidth = 180L;
			this.ksPeriodClockStop.Location = new Point(612, 105);
			this.ksPeriodClockStop.Name = "ksPeriodClockStop";
			this.ksPeriodClockStop.RemoveButtonVisible = true;
			this.ksPeriodClockStop.Size = new Size(300, 20);
			this.ksPeriodClockStop.TabIndex = 17;
			//
			//ksPeriodClockStart
			//
			this.ksPeriodClockStart.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksPeriodClockStart.BackColor = Color.Transparent;
			this.ksPeriodClockStart.BackColorActive = Color.Yellow;
			this.ksPeriodClockStart.BoxWidth = 100;
			this.ksPeriodClockStart.KeyCode = Keys.None;
			this.ksPeriodClockStart.KeyLabel = "Start period time:";
			this.ksPeriodClockStart.KeyName = null;
			this.ksPeriodClockStart.LabelWidth = 180L;
			this.ksPeriodClockStart.Location = new Point(612, 79);
			this.ksPeriodClockStart.Name = "ksPeriodClockStart";
			this.ksPeriodClockStart.RemoveButtonVisible = true;
			this.ksPeriodClockStart.Size = new Size(300, 20);
			this.ksPeriodClockStart.TabIndex = 16;
			//
			//btnKeysPrint
			//
			this.btnKeysPrint.Location = new Point(20, 478);
			this.btnKeysPrint.Name = "btnKeysPrint";
			this.btnKeysPrint.Size = new Size(100, 23);
			this.btnKeysPrint.TabIndex = 36;
			this.btnKeysPrint.Text = "Print Keys";
			this.btnKeysPrint.UseVisualStyleBackColor = true;
			//
			//btnKeysReset
			//
			this.btnKeysReset.Location = new Point(812, 478);
			this.btnKeysReset.Name = "btnKeysReset";
			this.btnKeysReset.Size = new Size(100, 23);
			this.btnKeysReset.TabIndex = 37;
			this.btnKeysReset.Text = "Reset All Keys";
			this.btnKeysReset.UseVisualStyleBackColor = true;
			//
			//lblKeysOther
			//
			this.lblKeysOther.AutoSize = true;
			this.lblKeysOther.Font = new Font("Microsoft Sans Serif", 12.0F, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point, 0);
			this.lblKeysOther.Location = new Point(745, 277);
			this.lblKeysOther.Name = "lblKeysOther";
			this.lblKeysOther.Size = new Size(54, 20);
			this.lblKeysOther.TabIndex = 30;
			this.lblKeysOther.Text = "Other";
			//
			//lblKeysPossession
			//
			this.lblKeysPossession.AutoSize = true;
			this.lblKeysPossession.Font = new Font("Microsoft Sans Serif", 12.0F, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point, 0);
			this.lblKeysPossession.Location = new Point(400, 417);
			this.lblKeysPossession.Name = "lblKeysPossession";
			this.lblKeysPossession.Size = new Size(100, 20);
			this.lblKeysPossession.TabIndex = 34;
			this.lblKeysPossession.Text = "Possession";
			this.lblKeysPossession.Visible = false;
			//
			//lblKeysPeriod
			//
			this.lblKeysPeriod.AutoSize = true;
			this.lblKeysPeriod.Font = new Font("Microsoft Sans Serif", 12.0F, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point, 0);
			this.lblKeysPeriod.Location = new Point(388, 277);
			this.lblKeysPeriod.Name = "lblKeysPeriod";
			this.lblKeysPeriod.Size = new Size(60, 20);
			this.lblKeysPeriod.TabIndex = 27;
			this.lblKeysPeriod.Text = "Period";
			//
			//lblKeysClock
			//
			this.lblKeysClock.AutoSize = true;
			this.lblKeysClock.Font = new Font("Microsoft Sans Serif", 12.0F, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point, 0);
			this.lblKeysClock.Location = new Point(714, 48);
			this.lblKeysClock.Name = "lblKeysClock";
			this.lblKeysClock.Size = new Size(96, 20);
			this.lblKeysClock.TabIndex = 15;
			this.lblKeysClock.Text = "Main Clock";
			//
			//lblKeysClick
			//
			this.lblKeysClick.AutoSize = true;
			this.lblKeysClick.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.lblKeysClick.Location = new Point(375, 18);
			this.lblKeysClick.Name = "lblKeysClick";
			this.lblKeysClick.Size = new Size(182, 13);
			this.lblKeysClick.TabIndex = 0;
			this.lblKeysClick.Text = "Click on current key to change";
			//
			//lblKeysTeam2
			//
			this.lblKeysTeam2.AutoSize = true;
			this.lblKeysTeam2.Font = new Font("Microsoft Sans Serif", 12.0F, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point, 0);
			this.lblKeysTeam2.Location = new Point(403, 48);
			this.lblKeysTeam2.Name = "lblKeysTeam2";
			this.lblKeysTeam2.Size = new Size(68, 20);
			this.lblKeysTeam2.TabIndex = 8;
			this.lblKeysTeam2.Text = "Team 2";
			//
			//lblKeysTeam1
			//
			this.lblKeysTeam1.AutoSize = true;
			this.lblKeysTeam1.Font = new Font("Microsoft Sans Serif", 12.0F, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point, 0);
			this.lblKeysTeam1.Location = new Point(106, 48);
			this.lblKeysTeam1.Name = "lblKeysTeam1";
			this.lblKeysTeam1.Size = new Size(68, 20);
			this.lblKeysTeam1.TabIndex = 1;
			this.lblKeysTeam1.Text = "Team 1";
			//
			//ksTeam2TeamScoreMinus1
			//
			this.ksTeam2TeamScoreMinus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam2TeamScoreMinus1.BackColor = Color.Transparent;
			this.ksTeam2TeamScoreMinus1.BackColorActive = Color.Yellow;
			this.ksTeam2TeamScoreMinus1.BoxWidth = 100;
			this.ksTeam2TeamScoreMinus1.KeyCode = Keys.None;
			this.ksTeam2TeamScoreMinus1.KeyLabel = "Team score -1:";
			this.ksTeam2TeamScoreMinus1.KeyName = null;
			this.ksTeam2TeamScoreMinus1.LabelWidth = 120L;
			this.ksTeam2TeamScoreMinus1.Location = new Point(317, 209);
			this.ksTeam2TeamScoreMinus1.Name = "ksTeam2TeamScoreMinus1";
			this.ksTeam2TeamScoreMinus1.RemoveButtonVisible = true;
			this.ksTeam2TeamScoreMinus1.Size = new Size(240, 20);
			this.ksTeam2TeamScoreMinus1.TabIndex = 14;
			//
			//ksTeam2TeamScorePlus1
			//
			this.ksTeam2TeamScorePlus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam2TeamScorePlus1.BackColor = Color.Transparent;
			this.ksTeam2TeamScorePlus1.BackColorActive = Color.Yellow;
			this.ksTeam2TeamScorePlus1.BoxWidth = 100;
			this.ksTeam2TeamScorePlus1.KeyCode = Keys.None;
			this.ksTeam2TeamScorePlus1.KeyLabel = "Team score +1:";
			this.ksTeam2TeamScorePlus1.KeyName = null;
			this.ksTeam2TeamScorePlus1.LabelWidth = 120L;
			this.ksTeam2TeamScorePlus1.Location = new Point(317, 183);
			this.ksTeam2TeamScorePlus1.Name = "ksTeam2TeamScorePlus1";
			this.ksTeam2TeamScorePlus1.RemoveButtonVisible = true;
			this.ksTeam2TeamScorePlus1.Size = new Size(240, 20);
			this.ksTeam2TeamScorePlus1.TabIndex = 13;
			//
			//ksWeightMinus1
			//
			this.ksWeightMinus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksWeightMinus1.BackColor = Color.Transparent;
			this.ksWeightMinus1.BackColorActive = Color.Yellow;
			this.ksWeightMinus1.BoxWidth = 100;
			this.ksWeightMinus1.KeyCode = Keys.None;
			this.ksWeightMinus1.KeyLabel = "Weight -1:";
			this.ksWeightMinus1.KeyName = null;
			this.ksWeightMinus1.LabelWidth = 80L;
			this.ksWeightMinus1.Location = new Point(20, 386);
			this.ksWeightMinus1.Name = "ksWeightMinus1";
			this.ksWeightMinus1.RemoveButtonVisible = true;
			this.ksWeightMinus1.Size = new Size(200, 20);
			this.ksWeightMinus1.TabIndex = 26;
			//
			//ksWeightPlus1
			//
			this.ksWeightPlus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksWeightPlus1.BackColor = Color.Transparent;
			this.ksWeightPlus1.BackColorActive = Color.Yellow;
			this.ksWeightPlus1.BoxWidth = 100;
			this.ksWeightPlus1.KeyCode = Keys.None;
			this.ksWeightPlus1.KeyLabel = "Weight +1:";
			this.ksWeightPlus1.KeyName = null;
			this.ksWeightPlus1.LabelWidth = 80L;
			this.ksWeightPlus1.Location = new Point(20, 360);
			this.ksWeightPlus1.Name = "ksWeightPlus1";
			this.ksWeightPlus1.RemoveButtonVisible = true;
			this.ksWeightPlus1.Size = new Size(200, 20);
			this.ksWeightPlus1.TabIndex = 25;
			//
			//ksTeam2PlayerScoreMinus1
			//
			this.ksTeam2PlayerScoreMinus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam2PlayerScoreMinus1.BackColor = Color.Transparent;
			this.ksTeam2PlayerScoreMinus1.BackColorActive = Color.Yellow;
			this.ksTeam2PlayerScoreMinus1.BoxWidth = 100;
			this.ksTeam2PlayerScoreMinus1.KeyCode = Keys.None;
			this.ksTeam2PlayerScoreMinus1.KeyLabel = "Wrestler score -1:";
			this.ksTeam2PlayerScoreMinus1.KeyName = null;
			this.ksTeam2PlayerScoreMinus1.LabelWidth = 120L;
			this.ksTeam2PlayerScoreMinus1.Location = new Point(317, 157);
			this.ksTeam2PlayerScoreMinus1.Name = "ksTeam2PlayerScoreMinus1";
			this.ksTeam2PlayerScoreMinus1.RemoveButtonVisible = true;
			this.ksTeam2PlayerScoreMinus1.Size = new Size(240, 20);
			this.ksTeam2PlayerScoreMinus1.TabIndex = 12;
			//
			//ksTeam2PlayerScorePlus3
			//
			this.ksTeam2PlayerScorePlus3.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam2PlayerScorePlus3.BackColor = Color.Transparent;
			this.ksTeam2PlayerScorePlus3.BackColorActive = Color.Yellow;
			this.ksTeam2PlayerScorePlus3.BoxWidth = 100;
			this.ksTeam2PlayerScorePlus3.KeyCode = Keys.None;
			this.ksTeam2PlayerScorePlus3.KeyLabel = "Wrestler score +3:";
			this.ksTeam2PlayerScorePlus3.KeyName = null;
			this.ksTeam2PlayerScorePlus3.LabelWidth = 120L;
			this.ksTeam2PlayerScorePlus3.Location = new Point(317, 131);
			this.ksTeam2PlayerScorePlus3.Name = "ksTeam2PlayerScorePlus3";
			this.ksTeam2PlayerScorePlus3.RemoveButtonVisible = true;
			this.ksTeam2PlayerScorePlus3.Size = new Size(240, 20);
			this.ksTeam2PlayerScorePlus3.TabIndex = 11;
			//
			//ksTeam2PlayerScorePlus2
			//
			this.ksTeam2PlayerScorePlus2.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam2PlayerScorePlus2.BackColor = Color.Transparent;
			this.ksTeam2PlayerScorePlus2.BackColorActive = Color.Yellow;
			this.ksTeam2PlayerScorePlus2.BoxWidth = 100;
			this.ksTeam2PlayerScorePlus2.KeyCode = Keys.None;
			this.ksTeam2PlayerScorePlus2.KeyLabel = "Wrestler score +2:";
			this.ksTeam2PlayerScorePlus2.KeyName = null;
			this.ksTeam2PlayerScorePlus2.LabelWidth = 120L;
			this.ksTeam2PlayerScorePlus2.Location = new Point(317, 105);
			this.ksTeam2PlayerScorePlus2.Name = "ksTeam2PlayerScorePlus2";
			this.ksTeam2PlayerScorePlus2.RemoveButtonVisible = true;
			this.ksTeam2PlayerScorePlus2.Size = new Size(240, 20);
			this.ksTeam2PlayerScorePlus2.TabIndex = 10;
			//
			//ksTeam2PlayerScorePlus1
			//
			this.ksTeam2PlayerScorePlus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam2PlayerScorePlus1.BackColor = Color.Transparent;
			this.ksTeam2PlayerScorePlus1.BackColorActive = Color.Yellow;
			this.ksTeam2PlayerScorePlus1.BoxWidth = 100;
			this.ksTeam2PlayerScorePlus1.KeyCode = Keys.None;
			this.ksTeam2PlayerScorePlus1.KeyLabel = "Wrestler score +1:";
			this.ksTeam2PlayerScorePlus1.KeyName = null;
			this.ksTeam2PlayerScorePlus1.LabelWidth = 120L;
			this.ksTeam2PlayerScorePlus1.Location = new Point(317, 79);
			this.ksTeam2PlayerScorePlus1.Name = "ksTeam2PlayerScorePlus1";
			this.ksTeam2PlayerScorePlus1.RemoveButtonVisible = true;
			this.ksTeam2PlayerScorePlus1.Size = new Size(240, 20);
			this.ksTeam2PlayerScorePlus1.TabIndex = 9;
			//
			//ksTeam1TeamScoreMinus1
			//
			this.ksTeam1TeamScoreMinus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam1TeamScoreMinus1.BackColor = Color.Transparent;
			this.ksTeam1TeamScoreMinus1.BackColorActive = Color.Yellow;
			this.ksTeam1TeamScoreMinus1.BoxWidth = 100;
			this.ksTeam1TeamScoreMinus1.KeyCode = Keys.None;
			this.ksTeam1TeamScoreMinus1.KeyLabel = "Team score -1:";
			this.ksTeam1TeamScoreMinus1.KeyName = null;
			this.ksTeam1TeamScoreMinus1.LabelWidth = 120L;
			this.ksTeam1TeamScoreMinus1.Location = new Point(20, 209);
			this.ksTeam1TeamScoreMinus1.Name = "ksTeam1TeamScoreMinus1";
			this.ksTeam1TeamScoreMinus1.RemoveButtonVisible = true;
			this.ksTeam1TeamScoreMinus1.Size = new Size(240, 20);
			this.ksTeam1TeamScoreMinus1.TabIndex = 7;
			//
			//ksTeam1TeamScorePlus1
			//
			this.ksTeam1TeamScorePlus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam1TeamScorePlus1.BackColor = Color.Transparent;
			this.ksTeam1TeamScorePlus1.BackColorActive = Color.Yellow;
			this.ksTeam1TeamScorePlus1.BoxWidth = 100;
			this.ksTeam1TeamScorePlus1.KeyCode = Keys.None;
			this.ksTeam1TeamScorePlus1.KeyLabel = "Team score +1:";
			this.ksTeam1TeamScorePlus1.KeyName = null;
			this.ksTeam1TeamScorePlus1.LabelWidth = 120L;
			this.ksTeam1TeamScorePlus1.Location = new Point(20, 183);
			this.ksTeam1TeamScorePlus1.Name = "ksTeam1TeamScorePlus1";
			this.ksTeam1TeamScorePlus1.RemoveButtonVisible = true;
			this.ksTeam1TeamScorePlus1.Size = new Size(240, 20);
			this.ksTeam1TeamScorePlus1.TabIndex = 6;
			//
			//ksMatchNumberMinus1
			//
			this.ksMatchNumberMinus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksMatchNumberMinus1.BackColor = Color.Transparent;
			this.ksMatchNumberMinus1.BackColorActive = Color.Yellow;
			this.ksMatchNumberMinus1.BoxWidth = 100;
			this.ksMatchNumberMinus1.KeyCode = Keys.None;
			this.ksMatchNumberMinus1.KeyLabel = "Match -1:";
			this.ksMatchNumberMinus1.KeyName = null;
			this.ksMatchNumberMinus1.LabelWidth = 80L;
			this.ksMatchNumberMinus1.Location = new Point(20, 334);
			this.ksMatchNumberMinus1.Name = "ksMatchNumberMinus1";
			this.ksMatchNumberMinus1.RemoveButtonVisible = true;
			this.ksMatchNumberMinus1.Size = new Size(200, 20);
			this.ksMatchNumberMinus1.TabIndex = 24;
			//
			//ksMatchNumberPlus1
			//
			this.ksMatchNumberPlus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksMatchNumberPlus1.BackColor = Color.Transparent;
			this.ksMatchNumberPlus1.BackColorActive = Color.Yellow;
			this.ksMatchNumberPlus1.BoxWidth = 100;
			this.ksMatchNumberPlus1.KeyCode = Keys.None;
			this.ksMatchNumberPlus1.KeyLabel = "Match +1:";
			this.ksMatchNumberPlus1.KeyName = null;
			this.ksMatchNumberPlus1.LabelWidth = 80L;
			this.ksMatchNumberPlus1.Location = new Point(20, 308);
			this.ksMatchNumberPlus1.Name = "ksMatchNumberPlus1";
			this.ksMatchNumberPlus1.RemoveButtonVisible = true;
			this.ksMatchNumberPlus1.Size = new Size(200, 20);
			this.ksMatchNumberPlus1.TabIndex = 23;
			//
			//ksTeam1PlayerScoreMinus1
			//
			this.ksTeam1PlayerScoreMinus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam1PlayerScoreMinus1.BackColor = Color.Transparent;
			this.ksTeam1PlayerScoreMinus1.BackColorActive = Color.Yellow;
			this.ksTeam1PlayerScoreMinus1.BoxWidth = 100;
			this.ksTeam1PlayerScoreMinus1.KeyCode = Keys.None;
			this.ksTeam1PlayerScoreMinus1.KeyLabel = "Wrestler score -1:";
			this.ksTeam1PlayerScoreMinus1.KeyName = null;
			this.ksTeam1PlayerScoreMinus1.LabelWidth = 120L;
			this.ksTeam1PlayerScoreMinus1.Location = new Point(20, 157);
			this.ksTeam1PlayerScoreMinus1.Name = "ksTeam1PlayerScoreMinus1";
			this.ksTeam1PlayerScoreMinus1.RemoveButtonVisible = true;
			this.ksTeam1PlayerScoreMinus1.Size = new Size(240, 20);
			this.ksTeam1PlayerScoreMinus1.TabIndex = 5;
			//
			//ksTeam1PlayerScorePlus3
			//
			this.ksTeam1PlayerScorePlus3.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam1PlayerScorePlus3.BackColor = Color.Transparent;
			this.ksTeam1PlayerScorePlus3.BackColorActive = Color.Yellow;
			this.ksTeam1PlayerScorePlus3.BoxWidth = 100;
			this.ksTeam1PlayerScorePlus3.KeyCode = Keys.None;
			this.ksTeam1PlayerScorePlus3.KeyLabel = "Wrestler score +3:";
			this.ksTeam1PlayerScorePlus3.KeyName = null;
			this.ksTeam1PlayerScorePlus3.LabelWidth = 120L;
			this.ksTeam1PlayerScorePlus3.Location = new Point(20, 131);
			this.ksTeam1PlayerScorePlus3.Name = "ksTeam1PlayerScorePlus3";
			this.ksTeam1PlayerScorePlus3.RemoveButtonVisible = true;
			this.ksTeam1PlayerScorePlus3.Size = new Size(240, 20);
			this.ksTeam1PlayerScorePlus3.TabIndex = 4;
			//
			//ksTeam1PlayerScorePlus2
			//
			this.ksTeam1PlayerScorePlus2.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam1PlayerScorePlus2.BackColor = Color.Transparent;
			this.ksTeam1PlayerScorePlus2.BackColorActive = Color.Yellow;
			this.ksTeam1PlayerScorePlus2.BoxWidth = 100;
			this.ksTeam1PlayerScorePlus2.KeyCode = Keys.None;
			this.ksTeam1PlayerScorePlus2.KeyLabel = "Wrestler score +2:";
			this.ksTeam1PlayerScorePlus2.KeyName = null;
			this.ksTeam1PlayerScorePlus2.LabelWidth = 120L;
			this.ksTeam1PlayerScorePlus2.Location = new Point(20, 105);
			this.ksTeam1PlayerScorePlus2.Name = "ksTeam1PlayerScorePlus2";
			this.ksTeam1PlayerScorePlus2.RemoveButtonVisible = true;
			this.ksTeam1PlayerScorePlus2.Size = new Size(240, 20);
			this.ksTeam1PlayerScorePlus2.TabIndex = 3;
			//
			//ksTeam1PlayerScorePlus1
			//
			this.ksTeam1PlayerScorePlus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTeam1PlayerScorePlus1.BackColor = Color.Transparent;
			this.ksTeam1PlayerScorePlus1.BackColorActive = Color.Yellow;
			this.ksTeam1PlayerScorePlus1.BoxWidth = 100;
			this.ksTeam1PlayerScorePlus1.KeyCode = Keys.None;
			this.ksTeam1PlayerScorePlus1.KeyLabel = "Wrestler score +1:";
			this.ksTeam1PlayerScorePlus1.KeyName = null;
			this.ksTeam1PlayerScorePlus1.LabelWidth = 120L;
			this.ksTeam1PlayerScorePlus1.Location = new Point(20, 79);
			this.ksTeam1PlayerScorePlus1.Name = "ksTeam1PlayerScorePlus1";
			this.ksTeam1PlayerScorePlus1.RemoveButtonVisible = true;
			this.ksTeam1PlayerScorePlus1.Size = new Size(240, 20);
			this.ksTeam1PlayerScorePlus1.TabIndex = 2;
			//
			//ksShowScoreboard
			//
			this.ksShowScoreboard.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksShowScoreboard.BackColor = Color.Transparent;
			this.ksShowScoreboard.BackColorActive = Color.Yellow;
			this.ksShowScoreboard.BoxWidth = 100;
			this.ksShowScoreboard.KeyCode = Keys.None;
			this.ksShowScoreboard.KeyLabel = "Show scoreboard:";
			this.ksShowScoreboard.KeyName = null;
			this.ksShowScoreboard.LabelWidth = 160L;
			this.ksShowScoreboard.Location = new Point(632, 386);
			this.ksShowScoreboard.Name = "ksShowScoreboard";
			this.ksShowScoreboard.RemoveButtonVisible = true;
			this.ksShowScoreboard.Size = new Size(280, 20);
			this.ksShowScoreboard.TabIndex = 34;
			//
			//ksBuzzerSound
			//
			this.ksBuzzerSound.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksBuzzerSound.BackColor = Color.Transparent;
			this.ksBuzzerSound.BackColorActive = Color.Yellow;
			this.ksBuzzerSound.BoxWidth = 100;
			this.ksBuzzerSound.KeyCode = Keys.None;
			this.ksBuzzerSound.KeyLabel = "Buzzer sound:";
			this.ksBuzzerSound.KeyName = null;
			this.ksBuzzerSound.LabelWidth = 160L;
			this.ksBuzzerSound.Location = new Point(632, 360);
			this.ksBuzzerSound.Name = "ksBuzzerSound";
			this.ksBuzzerSound.RemoveButtonVisible = true;
			this.ksBuzzerSound.Size = new Size(280, 20);
			this.ksBuzzerSound.TabIndex = 33;
			//
			//ksNewMatch
			//
			this.ksNewMatch.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksNewMatch.BackColor = Color.Transparent;
			this.ksNewMatch.BackColorActive = Color.Yellow;
			this.ksNewMatch.BoxWidth = 100;
			this.ksNewMatch.KeyCode = Keys.None;
			this.ksNewMatch.KeyLabel = "New match:";
			this.ksNewMatch.KeyName = null;
			this.ksNewMatch.LabelWidth = 160L;
			this.ksNewMatch.Location = new Point(632, 334);
			this.ksNewMatch.Name = "ksNewMatch";
			this.ksNewMatch.RemoveButtonVisible = true;
			this.ksNewMatch.Size = new Size(280, 20);
			this.ksNewMatch.TabIndex = 32;
			//
			//ksClearValue
			//
			this.ksClearValue.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksClearValue.BackColor = Color.Transparent;
			this.ksClearValue.BackColorActive = Color.Yellow;
			this.ksClearValue.BoxWidth = 100;
			this.ksClearValue.KeyCode = Keys.None;
			this.ksClearValue.KeyLabel = "Clear value:";
			this.ksClearValue.KeyName = null;
			this.ksClearValue.LabelWidth = 160L;
			this.ksClearValue.Location = new Point(632, 308);
			this.ksClearValue.Name = "ksClearValue";
			this.ksClearValue.RemoveButtonVisible = true;
			this.ksClearValue.Size = new Size(280, 20);
			this.ksClearValue.TabIndex = 31;
			//
			//ksPossessionNone
			//
			this.ksPossessionNone.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksPossessionNone.BackColor = Color.Transparent;
			this.ksPossessionNone.BackColorActive = Color.Yellow;
			this.ksPossessionNone.BoxWidth = 100;
			this.ksPossessionNone.KeyCode = Keys.None;
			this.ksPossessionNone.KeyLabel = "None";
			this.ksPossessionNone.KeyName = null;
			this.ksPossessionNone.LabelWidth = 60L;
			this.ksPossessionNone.Location = new Point(360, 500);
			this.ksPossessionNone.Name = "ksPossessionNone";
			this.ksPossessionNone.RemoveButtonVisible = true;
			this.ksPossessionNone.Size = new Size(180, 20);
			this.ksPossessionNone.TabIndex = 37;
			this.ksPossessionNone.Visible = false;
			//
			//ksPossessionTeam2
			//
			this.ksPossessionTeam2.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksPossessionTeam2.BackColor = Color.Transparent;
			this.ksPossessionTeam2.BackColorActive = Color.Yellow;
			this.ksPossessionTeam2.BoxWidth = 100;
			this.ksPossessionTeam2.KeyCode = Keys.None;
			this.ksPossessionTeam2.KeyLabel = "Team 2:";
			this.ksPossessionTeam2.KeyName = null;
			this.ksPossessionTeam2.LabelWidth = 60L;
			this.ksPossessionTeam2.Location = new Point(360, 474);
			this.ksPossessionTeam2.Name = "ksPossessionTeam2";
			this.ksPossessionTeam2.RemoveButtonVisible = true;
			this.ksPossessionTeam2.Size = new Size(180, 20);
			this.ksPossessionTeam2.TabIndex = 36;
			this.ksPossessionTeam2.Visible = false;
			//
			//ksPossessionTeam1
			//
			this.ksPossessionTeam1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksPossessionTeam1.BackColor = Color.Transparent;
			this.ksPossessionTeam1.BackColorActive = Color.Yellow;
			this.ksPossessionTeam1.BoxWidth = 100;
			this.ksPossessionTeam1.KeyCode = Keys.None;
			this.ksPossessionTeam1.KeyLabel = "Team 1:";
			this.ksPossessionTeam1.KeyName = null;
			this.ksPossessionTeam1.LabelWidth = 60L;
			this.ksPossessionTeam1.Location = new Point(360, 448);
			this.ksPossessionTeam1.Name = "ksPossessionTeam1";
			this.ksPossessionTeam1.RemoveButtonVisible = true;
			this.ksPossessionTeam1.Size = new Size(180, 20);
			this.ksPossessionTeam1.TabIndex = 35;
			this.ksPossessionTeam1.Visible = false;
			//
			//ksPeriodMinus1
			//
			this.ksPeriodMinus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksPeriodMinus1.BackColor = Color.Transparent;
			this.ksPeriodMinus1.BackColorActive = Color.Yellow;
			this.ksPeriodMinus1.BoxWidth = 100;
			this.ksPeriodMinus1.KeyCode = Keys.None;
			this.ksPeriodMinus1.KeyLabel = "Period -1:";
			this.ksPeriodMinus1.KeyName = null;
			this.ksPeriodMinus1.LabelWidth = 70L;
			this.ksPeriodMinus1.Location = new Point(323, 334);
			this.ksPeriodMinus1.Name = "ksPeriodMinus1";
			this.ksPeriodMinus1.RemoveButtonVisible = true;
			this.ksPeriodMinus1.Size = new Size(190, 20);
			this.ksPeriodMinus1.TabIndex = 29;
			//
			//ksPeriodPlus1
			//
			this.ksPeriodPlus1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksPeriodPlus1.BackColor = Color.Transparent;
			this.ksPeriodPlus1.BackColorActive = Color.Yellow;
			this.ksPeriodPlus1.BoxWidth = 100;
			this.ksPeriodPlus1.KeyCode = Keys.None;
			this.ksPeriodPlus1.KeyLabel = "Period +1:";
			this.ksPeriodPlus1.KeyName = null;
			this.ksPeriodPlus1.LabelWidth = 70L;
			this.ksPeriodPlus1.Location = new Point(323, 308);
			this.ksPeriodPlus1.Name = "ksPeriodPlus1";
			this.ksPeriodPlus1.RemoveButtonVisible = true;
			this.ksPeriodPlus1.Size = new Size(190, 20);
			this.ksPeriodPlus1.TabIndex = 28;
			//
			//ksShowGameClockTimeOfDay
			//
			this.ksShowGameClockTimeOfDay.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksShowGameClockTimeOfDay.BackColor = Color.Transparent;
			this.ksShowGameClockTimeOfDay.BackColorActive = Color.Yellow;
			this.ksShowGameClockTimeOfDay.BoxWidth = 100;
			this.ksShowGameClockTimeOfDay.KeyCode = Keys.None;
			this.ksShowGameClockTimeOfDay.KeyLabel = "Show period time/time of day:";
			this.ksShowGameClockTimeOfDay.KeyName = null;
			this.ksShowGameClockTimeOfDay.LabelWidth = 180L;
			this.ksShowGameClockTimeOfDay.Location = new Point(612, 209);
			this.ksShowGameClockTimeOfDay.Name = "ksShowGameClockTimeOfDay";
			this.ksShowGameClockTimeOfDay.RemoveButtonVisible = true;
			this.ksShowGameClockTimeOfDay.Size = new Size(300, 20);
			this.ksShowGameClockTimeOfDay.TabIndex = 21;
			//
			//ksTimeout2
			//
			this.ksTimeout2.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTimeout2.BackColor = Color.Transparent;
			this.ksTimeout2.BackColorActive = Color.Yellow;
			this.ksTimeout2.BoxWidth = 100;
			this.ksTimeout2.KeyCode = Keys.None;
			this.ksTimeout2.KeyLabel = "Timeout 2:";
			this.ksTimeout2.KeyName = null;
			this.ksTimeout2.LabelWidth = 180L;
			this.ksTimeout2.Location = new Point(612, 183);
			this.ksTimeout2.Name = "ksTimeout2";
			this.ksTimeout2.RemoveButtonVisible = true;
			this.ksTimeout2.Size = new Size(300, 20);
			this.ksTimeout2.TabIndex = 20;
			//
			//ksTimeout1
			//
			this.ksTimeout1.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.ksTimeout1.BackColor = Color.Transparent;
			this.ksTimeout1.BackColorActive = Color.Yellow;
			this.ksTimeout1.BoxWidth = 100;
			this.ksTimeout1.KeyCode = Keys.None;
			this.ksTimeout1.KeyLabel = "Timeout 1:";
			this.ksTimeout1.KeyName = null;
			this.ksTimeout1.LabelWidth = 180L;
			this.ksTimeout1.Location = new Point(612, 157);
			this.ksTimeout1.Name = "ksTimeout1";
			this.ksTimeout1.RemoveButtonVisible = true;
			this.ksTimeout1.Size = new Size(300, 20);
			this.ksTimeout1.TabIndex = 19;
			//
			//tabColors
			//
			this.tabColors.Controls.Add(this.csColorTeam2PlayerName);
			this.tabColors.Controls.Add(this.csColorTeam1PlayerName);
			this.tabColors.Controls.Add(this.csColorTeam2Score);
			this.tabColors.Controls.Add(this.csColorWeight);
			this.tabColors.Controls.Add(this.nsSelectedElementDisplayScreenThickness);
			this.tabColors.Controls.Add(this.lblSelectedElementDisplayScreenThickness);
			this.tabColors.Controls.Add(this.csSelectedElementDisplayScreenColor);
			this.tabColors.Controls.Add(this.csColorTeam1Name);
			this.tabColors.Controls.Add(this.csColorTeam2Name);
			this.tabColors.Controls.Add(this.btnColorsReset);
			this.tabColors.Controls.Add(this.csColorTeam1Score);
			this.tabColors.Controls.Add(this.csColorMatchNumber);
			this.tabColors.Controls.Add(this.csColorPeriod);
			this.tabColors.Controls.Add(this.csColorPeriodClock);
			this.tabColors.Controls.Add(this.csColorTextAndBorders);
			this.tabColors.Controls.Add(this.csColorNumberBackground);
			this.tabColors.Controls.Add(this.csColorBackground);
			this.tabColors.Controls.Add(this.chkSelectedElementDisplayScreenEnabled);
			this.tabColors.Location = new Point(4, 22);
			this.tabColors.Name = "tabColors";
			this.tabColors.Size = new Size(932, 520);
			this.tabColors.TabIndex = 10;
			this.tabColors.Text = "Colors";
			this.tabColors.UseVisualStyleBackColor = true;
			//
			//csColorTeam2PlayerName
			//
			this.csColorTeam2PlayerName.BackColor = Color.Transparent;
			this.csColorTeam2PlayerName.ChangeButtonText = "Change";
			this.csColorTeam2PlayerName.ColorLabel = "Team 2 wrestler name:";
			this.csColorTeam2PlayerName.Location = new Point(428, 325);
			this.csColorTeam2PlayerName.Name = "csColorTeam2PlayerName";
			this.csColorTeam2PlayerName.SelectedColor = Color.Empty;
			this.csColorTeam2PlayerName.Size = new Size(135, 39);
			this.csColorTeam2PlayerName.TabIndex = 12;
			//
			//csColorTeam1PlayerName
			//
			this.csColorTeam1PlayerName.BackColor = Color.Transparent;
			this.csColorTeam1PlayerName.ChangeButtonText = "Change";
			this.csColorTeam1PlayerName.ColorLabel = "Team 1 wrestler name:";
			this.csColorTeam1PlayerName.Location = new Point(428, 260);
			this.csColorTeam1PlayerName.Name = "csColorTeam1PlayerName";
			this.csColorTeam1PlayerName.SelectedColor = Color.Empty;
			this.csColorTeam1PlayerName.Size = new Size(135, 39);
			this.csColorTeam1PlayerName.TabIndex = 11;
			//
			//csColorTeam2Score
			//
			this.csColorTeam2Score.BackColor = Color.Transparent;
			this.csColorTeam2Score.ChangeButtonText = "Change";
			this.csColorTeam2Score.ColorLabel = "Team 2 scores:";
			this.csColorTeam2Score.Location = new Point(649, 259);
			this.csColorTeam2Score.Name = "csColorTeam2Score";
			this.csColorTeam2Score.SelectedColor = Color.Empty;
			this.csColorTeam2Score.Size = new Size(94, 39);
			this.csColorTeam2Score.TabIndex = 16;
			//
			//csColorWeight
			//
			this.csColorWeight.BackColor = Color.Transparent;
			this.csColorWeight.ChangeButtonText = "Change";
			this.csColorWeight.ColorLabel = "Weight:";
			this.csColorWeight.Location = new Point(649, 130);
			this.csColorWeight.Name = "csColorWeight";
			this.csColorWeight.SelectedColor = Color.Empty;
			this.csColorWeight.Size = new Size(86, 39);
			this.csColorWeight.TabIndex = 14;
			//
			//nsSelectedElementDisplayScreenThickness
			//
			this.nsSelectedElementDisplayScreenThickness.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			this.nsSelectedElementDisplayScreenThickness.BoxFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.nsSelectedElementDisplayScreenThickness.BoxWidth = 20;
			this.nsSelectedElementDisplayScreenThickness.ButtonWidth = 20;
			this.nsSelectedElementDisplayScreenThickness.ButtonWidthAutoSize = true;
			this.nsSelectedElementDisplayScreenThickness.CanClear = false;
			this.nsSelectedElementDisplayScreenThickness.DecimalPlaces = 0;
			this.nsSelectedElementDisplayScreenThickness.Increment = new decimal(new int[] {
				1,
				0,
				0,
				0
			});
			this.nsSelectedElementDisplayScreenThickness.InterceptArrowKeys = true;
			this.nsSelectedElementDisplayScreenThickness.IsEmpty = false;
			this.nsSelectedElementDisplayScreenThickness.Location = new Point(243, 370);
			this.nsSelectedElementDisplayScreenThickness.Maximum = new decimal(new int[] {
				3,
				0,
				0,
				0
			});
			this.nsSelectedElementDisplayScreenThickness.Minimum = new decimal(new int[] {
				1,
				0,
				0,
				0
			});
			this.nsSelectedElementDisplayScreenThickness.Name = "nsSelectedElementDisplayScreenThickness";
			this.nsSelectedElementDisplayScreenThickness.ReadOnly = false;
			this.nsSelectedElementDisplayScreenThickness.ShowClearButton = false;
			this.nsSelectedElementDisplayScreenThickness.Size = new Size(60, 20);
			this.nsSelectedElementDisplayScreenThickness.TabIndex = 7;
			this.nsSelectedElementDisplayScreenThickness.TextAlign = HorizontalAlignment.Right;
			this.nsSelectedElementDisplayScreenThickness.Value = new decimal(new int[] {
				1,
				0,
				0,
				0
			});
			this.nsSelectedElementDisplayScreenThickness.ValueString = "1";
			//
			//lblSelectedElementDisplayScreenThickness
			//
			this.lblSelectedElementDisplayScreenThickness.AutoSize = true;
			this.lblSelectedElementDisplayScreenThickness.Location = new Point(207, 374);
			this.lblSelectedElementDisplayScreenThickness.Name = "lblSelectedElementDisplayScreenThickness";
			this.lblSelectedElementDisplayScreenThickness.Size = new Size(30, 13);
			this.lblSelectedElementDisplayScreenThickness.TabIndex = 6;
			this.lblSelectedElementDisplayScreenThickness.Text = "Size:";
			//
			//csSelectedElementDisplayScreenColor
			//
			this.csSelectedElementDisplayScreenColor.BackColor = Color.Transparent;
			this.csSelectedElementDisplayScreenColor.ChangeButtonText = "Change";
			this.csSelectedElementDisplayScreenColor.ColorLabel = "";
			this.csSelectedElementDisplayScreenColor.Location = new Point(207, 341);
			this.csSelectedElementDisplayScreenColor.Name = "csSelectedElementDisplayScreenColor";
			this.csSelectedElementDisplayScreenColor.SelectedColor = Color.Empty;
			this.csSelectedElementDisplayScreenColor.Size = new Size(86, 23);
			this.csSelectedElementDisplayScreenColor.TabIndex = 5;
			//
			//csColorTeam1Name
			//
			this.csColorTeam1Name.BackColor = Color.Transparent;
			this.csColorTeam1Name.ChangeButtonText = "Change";
			this.csColorTeam1Name.ColorLabel = "Team 1 name:";
			this.csColorTeam1Name.Location = new Point(428, 130);
			this.csColorTeam1Name.Name = "csColorTeam1Name";
			this.csColorTeam1Name.SelectedColor = Color.Empty;
			this.csColorTeam1Name.Size = new Size(87, 39);
			this.csColorTeam1Name.TabIndex = 9;
			//
			//csColorTeam2Name
			//
			this.csColorTeam2Name.BackColor = Color.Transparent;
			this.csColorTeam2Name.ChangeButtonText = "Change";
			this.csColorTeam2Name.ColorLabel = "Team 2 name:";
			this.csColorTeam2Name.Location = new Point(428, 195);
			this.csColorTeam2Name.Name = "csColorTeam2Name";
			this.csColorTeam2Name.SelectedColor = Color.Empty;
			this.csColorTeam2Name.Size = new Size(87, 39);
			this.csColorTeam2Name.TabIndex = 10;
			//
			//btnColorsReset
			//
			this.btnColorsReset.Location = new Point(729, 440);
			this.btnColorsReset.Name = "btnColorsReset";
			this.btnColorsReset.Size = new Size(100, 23);
			this.btnColorsReset.TabIndex = 17;
			this.btnColorsReset.Text = "Reset All Colors";
			this.btnColorsReset.UseVisualStyleBackColor = true;
			//
			//csColorTeam1Score
			//
			this.csColorTeam1Score.BackColor = Color.Transparent;
			this.csColorTeam1Score.ChangeButtonText = "Change";
			this.csColorTeam1Score.ColorLabel = "Team 1 scores:";
			this.csColorTeam1Score.Location = new Point(649, 195);
			this.csColorTeam1Score.Name = "csColorTeam1Score";
			this.csColorTeam1Score.SelectedColor = Color.Empty;
			this.csColorTeam1Score.Size = new Size(94, 39);
			this.csColorTeam1Score.TabIndex = 15;
			//
			//csColorMatchNumber
			//
			this.csColorMatchNumber.BackColor = Color.Transparent;
			this.csColorMatchNumber.ChangeButtonText = "Change";
			this.csColorMatchNumber.ColorLabel = "Match:";
			this.csColorMatchNumber.Location = new Point(649, 65);
			this.csColorMatchNumber.Name = "csColorMatchNumber";
			this.csColorMatchNumber.SelectedColor = Color.Empty;
			this.csColorMatchNumber.Size = new Size(86, 39);
			this.csColorMatchNumber.TabIndex = 13;
			//
			//csColorPeriod
			//
			this.csColorPeriod.BackColor = Color.Transparent;
			this.csColorPeriod.ChangeButtonText = "Change";
			this.csColorPeriod.ColorLabel = "Period:";
			this.csColorPeriod.Location = new Point(207, 260);
			this.csColorPeriod.Name = "csColorPeriod";
			this.csColorPeriod.SelectedColor = Color.Empty;
			this.csColorPeriod.Size = new Size(86, 39);
			this.csColorPeriod.TabIndex = 3;
			//
			//csColorPeriodClock
			//
			this.csColorPeriodClock.BackColor = Color.Transparent;
			this.csColorPeriodClock.ChangeButtonText = "Change";
			this.csColorPeriodClock.ColorLabel = "Main clock:";
			this.csColorPeriodClock.Location = new Point(207, 195);
			this.csColorPeriodClock.Name = "csColorPeriodClock";
			this.csColorPeriodClock.SelectedColor = Color.Empty;
			this.csColorPeriodClock.Size = new Size(86, 39);
			this.csColorPeriodClock.TabIndex = 2;
			//
			//csColorTextAndBorders
			//
			this.csColorTextAndBorders.BackColor = Color.Transparent;
			this.csColorTextAndBorders.ChangeButtonText = "Change";
			this.csColorTextAndBorders.ColorLabel = "Text and borders:";
			this.csColorTextAndBorders.Location = new Point(428, 65);
			this.csColorTextAndBorders.Name = "csColorTextAndBorders";
			this.csColorTextAndBorders.SelectedColor = Color.Empty;
			this.csColorTextAndBorders.Size = new Size(107, 39);
			this.csColorTextAndBorders.TabIndex = 8;
			//
			//csColorNumberBackground
			//
			this.csColorNumberBackground.BackColor = Color.Transparent;
			this.csColorNumberBackground.ChangeButtonText = "Change";
			this.csColorNumberBackground.ColorLabel = "Number background:";
			this.csColorNumberBackground.Location = new Point(207, 130);
			this.csColorNumberBackground.Name = "csColorNumberBackground";
			this.csColorNumberBackground.SelectedColor = Color.Empty;
			this.csColorNumberBackground.Size = new Size(125, 39);
			this.csColorNumberBackground.TabIndex = 1;
			//
			//csColorBackground
			//
			this.csColorBackground.BackColor = Color.Transparent;
			this.csColorBackground.ChangeButtonText = "Change";
			this.csColorBackground.ColorLabel = "Background:";
			this.csColorBackground.Location = new Point(207, 65);
			this.csColorBackground.Name = "csColorBackground";
			this.csColorBackground.SelectedColor = Color.Empty;
			this.csColorBackground.Size = new Size(86, 39);
			this.csColorBackground.TabIndex = 0;
			//
			//chkSelectedElementDisplayScreenEnabled
			//
			this.chkSelectedElementDisplayScreenEnabled.AutoSize = true;
			this.chkSelectedElementDisplayScreenEnabled.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.chkSelectedElementDisplayScreenEnabled.Location = new Point(190, 324);
			this.chkSelectedElementDisplayScreenEnabled.Name = "chkSelectedElementDisplayScreenEnabled";
			this.chkSelectedElementDisplayScreenEnabled.Size = new Size(182, 17);
			this.chkSelectedElementDisplayScreenEnabled.TabIndex = 4;
			this.chkSelectedElementDisplayScreenEnabled.Text = "Display Screen active field:";
			this.chkSelectedElementDisplayScreenEnabled.UseVisualStyleBackColor = true;
			//
			//tabSounds
			//
			this.tabSounds.Controls.Add(this.ssEndOfTimeout);
			this.tabSounds.Controls.Add(this.ssEndOfPeriod);
			this.tabSounds.Controls.Add(this.ssBuzzer);
			this.tabSounds.Location = new Point(4, 22);
			this.tabSounds.Name = "tabSounds";
			this.tabSounds.Padding = new Padding(3);
			this.tabSounds.Size = new Size(932, 520);
			this.tabSounds.TabIndex = 5;
			this.tabSounds.Text = "Sounds";
			this.tabSounds.UseVisualStyleBackColor = true;
			//
			//ssEndOfTimeout
			//
			this.ssEndOfTimeout.BackColor = Color.Transparent;
			this.ssEndOfTimeout.ChangeButtonText = "Change";
			this.ssEndOfTimeout.ClearButtonText = "Clear";
			this.ssEndOfTimeout.DefaultButtonText = "Default";
			this.ssEndOfTimeout.FileNameWidth = 100L;
			this.ssEndOfTimeout.Location = new Point(295, 208);
			this.ssEndOfTimeout.Name = "ssEndOfTimeout";
			this.ssEndOfTimeout.Size = new Size(343, 39);
			this.ssEndOfTimeout.Sound = null;
			this.ssEndOfTimeout.SoundLabel = "End of timeout:";
			this.ssEndOfTimeout.TabIndex = 2;
			//
			//ssEndOfPeriod
			//
			this.ssEndOfPeriod.BackColor = Color.Transparent;
			this.ssEndOfPeriod.ChangeButtonText = "Change";
			this.ssEndOfPeriod.ClearButtonText = "Clear";
			this.ssEndOfPeriod.DefaultButtonText = "Default";
			this.ssEndOfPeriod.FileNameWidth = 100L;
			this.ssEndOfPeriod.Location = new Point(295, 130);
			this.ssEndOfPeriod.Name = "ssEndOfPeriod";
			this.ssEndOfPeriod.Size = new Size(343, 39);
			this.ssEndOfPeriod.Sound = null;
			this.ssEndOfPeriod.SoundLabel = "End of period/half:";
			this.ssEndOfPeriod.TabIndex = 1;
			//
			//ssBuzzer
			//
			this.ssBuzzer.BackColor = Color.Transparent;
			this.ssBuzzer.ChangeButtonText = "Change";
			this.ssBuzzer.ClearButtonText = "Clear";
			this.ssBuzzer.DefaultButtonText = "Default";
			this.ssBuzzer.FileNameWidth = 100L;
			this.ssBuzzer.Location = new Point(295, 52);
			this.ssBuzzer.Name = "ssBuzzer";
			this.ssBuzzer.Size = new Size(343, 39);
			this.ssBuzzer.Sound = null;
			this.ssBuzzer.SoundLabel = "Buzzer:";
			this.ssBuzzer.TabIndex = 0;
			//
			//tabText
			//
			this.tabText.Controls.Add(this.fsFontTeam2PlayerName);
			this.tabText.Controls.Add(this.fsFontTeam1PlayerName);
			this.tabText.Controls.Add(this.tsTextPeriodTime);
			this.tabText.Controls.Add(this.tsTextWeight);
			this.tabText.Controls.Add(this.lblFonts);
			this.tabText.Controls.Add(this.lblText);
			this.tabText.Controls.Add(this.fsFontScoreboardTitle);
			this.tabText.Controls.Add(this.btnFontReset);
			this.tabText.Controls.Add(this.fsFontOtherFieldHeaders);
			this.tabText.Controls.Add(this.fsFontTeam2);
			this.tabText.Controls.Add(this.fsFontTeam1);
			this.tabText.Controls.Add(this.btnTextReset);
			this.tabText.Controls.Add(this.tsTextMatchNumber);
			this.tabText.Controls.Add(this.tsTextPossession);
			this.tabText.Controls.Add(this.tsTextPeriod);
			this.tabText.Location = new Point(4, 22);
			this.tabText.Name = "tabText";
			this.tabText.Size = new Size(932, 520);
			this.tabText.TabIndex = 9;
			this.tabText.Text = "Text";
			this.tabText.UseVisualStyleBackColor = true;
			//
			//fsFontTeam2PlayerName
			//
			this.fsFontTeam2PlayerName.BackColor = Color.Transparent;
			this.fsFontTeam2PlayerName.BoxWidth = 175;
			this.fsFontTeam2PlayerName.ChangeButtonText = "Change";
			this.fsFontTeam2PlayerName.FontLabel = "Team 2 wrestler name:";
			this.fsFontTeam2PlayerName.Location = new Point(555, 252);
			this.fsFontTeam2PlayerName.Name = "fsFontTeam2PlayerName";
			this.fsFontTeam2PlayerName.Options = null;
			this.fsFontTeam2PlayerName.Size = new Size(238, 39);
			this.fsFontTeam2PlayerName.TabIndex = 10;
			//
			//fsFontTeam1PlayerName
			//
			this.fsFontTeam1PlayerName.BackColor = Color.Transparent;
			this.fsFontTeam1PlayerName.BoxWidth = 175;
			this.fsFontTeam1PlayerName.ChangeButtonText = "Change";
			this.fsFontTeam1PlayerName.FontLabel = "Team 1 wrestler name:";
			this.fsFontTeam1PlayerName.Location = new Point(555, 196);
			this.fsFontTeam1PlayerName.Name = "fsFontTeam1PlayerName";
			this.fsFontTeam1PlayerName.Options = null;
			this.fsFontTeam1PlayerName.Size = new Size(238, 39);
			this.fsFontTeam1PlayerName.TabIndex = 9;
			//
			//tsTextPeriodTime
			//
			this.tsTextPeriodTime.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTextPeriodTime.BackColor = Color.Transparent;
			this.tsTextPeriodTime.BoxFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTextPeriodTime.BoxWidth = 150L;
			this.tsTextPeriodTime.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTextPeriodTime.LabelWidth = 80L;
			this.tsTextPeriodTime.Location = new Point(138, 84);
			this.tsTextPeriodTime.MaxLength = 20;
			this.tsTextPeriodTime.Name = "tsTextPeriodTime";
			this.tsTextPeriodTime.SelectionLength = 0;
			this.tsTextPeriodTime.SelectionStart = 0;
			this.tsTextPeriodTime.Size = new Size(230, 20);
			this.tsTextPeriodTime.TabIndex = 1;
			this.tsTextPeriodTime.Text = null;
			this.tsTextPeriodTime.TextLabel = "Period time:";
			this.tsTextPeriodTime.UseSystemPasswordChar = false;
			//
			//tsTextWeight
			//
			this.tsTextWeight.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTextWeight.BackColor = Color.Transparent;
			this.tsTextWeight.BoxFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTextWeight.BoxWidth = 150L;
			this.tsTextWeight.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTextWeight.LabelWidth = 80L;
			this.tsTextWeight.Location = new Point(138, 162);
			this.tsTextWeight.MaxLength = 20;
			this.tsTextWeight.Name = "tsTextWeight";
			this.tsTextWeight.SelectionLength = 0;
			this.tsTextWeight.SelectionStart = 0;
			this.tsTextWeight.Size = new Size(230, 20);
			this.tsTextWeight.TabIndex = 4;
			this.tsTextWeight.Text = null;
			this.tsTextWeight.TextLabel = "Weight:";
			this.tsTextWeight.UseSystemPasswordChar = false;
			//
			//lblFonts
			//
			this.lblFonts.AutoSize = true;
			this.lblFonts.Font = new Font("Microsoft Sans Serif", 12.0F, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point, 0);
			this.lblFonts.Location = new Point(647, 39);
			this.lblFonts.Name = "lblFonts";
			this.lblFonts.Size = new Size(55, 20);
			this.lblFonts.TabIndex = 6;
			this.lblFonts.Text = "Fonts";
			//
			//lblText
			//
			this.lblText.AutoSize = true;
			this.lblText.Font = new Font("Microsoft Sans Serif", 12.0F, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point, 0);
			this.lblText.Location = new Point(232, 39);
			this.lblText.Name = "lblText";
			this.lblText.Size = new Size(43, 20);
			this.lblText.TabIndex = 0;
			this.lblText.Text = "Text";
			//
			//fsFontScoreboardTitle
			//
			this.fsFontScoreboardTitle.BackColor = Color.Transparent;
			this.fsFontScoreboardTitle.BoxWidth = 175;
			this.fsFontScoreboardTitle.ChangeButtonText = "Change";
			this.fsFontScoreboardTitle.FontLabel = "Scoreboard title:";
			this.fsFontScoreboardTitle.Location = new Point(555, 308);
			this.fsFontScoreboardTitle.Name = "fsFontScoreboardTitle";
			this.fsFontScoreboardTitle.Options = null;
			this.fsFontScoreboardTitle.Size = new Size(238, 39);
			this.fsFontScoreboardTitle.TabIndex = 11;
			//
			//btnFontReset
			//
			this.btnFontReset.Location = new Point(694, 440);
			this.btnFontReset.Name = "btnFontReset";
			this.btnFontReset.Size = new Size(100, 23);
			this.btnFontReset.TabIndex = 13;
			this.btnFontReset.Text = "Reset All Fonts";
			this.btnFontReset.UseVisualStyleBackColor = true;
			//
			//fsFontOtherFieldHeaders
			//
			this.fsFontOtherFieldHeaders.BackColor = Color.Transparent;
			this.fsFontOtherFieldHeaders.BoxWidth = 175;
			this.fsFontOtherFieldHeaders.ChangeButtonText = "Change";
			this.fsFontOtherFieldHeaders.FontLabel = "Other field headers:";
			this.fsFontOtherFieldHeaders.Location = new Point(555, 364);
			this.fsFontOtherFieldHeaders.Name = "fsFontOtherFieldHeaders";
			this.fsFontOtherFieldHeaders.Options = null;
			this.fsFontOtherFieldHeaders.Size = new Size(238, 39);
			this.fsFontOtherFieldHeaders.TabIndex = 12;
			//
			//fsFontTeam2
			//
			this.fsFontTeam2.BackColor = Color.Transparent;
			this.fsFontTeam2.BoxWidth = 175;
			this.fsFontTeam2.ChangeButtonText = "Change";
			this.fsFontTeam2.FontLabel = "Team 2 name:";
			this.fsFontTeam2.Location = new Point(555, 140);
			this.fsFontTeam2.Name = "fsFontTeam2";
			this.fsFontTeam2.Options = null;
			this.fsFontTeam2.Size = new Size(238, 39);
			this.fsFontTeam2.TabIndex = 8;
			//
			//fsFontTeam1
			//
			this.fsFontTeam1.BackColor = Color.Transparent;
			this.fsFontTeam1.BoxWidth = 175;
			this.fsFontTeam1.ChangeButtonText = "Change";
			this.fsFontTeam1.FontLabel = "Team 1 name:";
			this.fsFontTeam1.Location = new Point(555, 84);
			this.fsFontTeam1.Name = "fsFontTeam1";
			this.fsFontTeam1.Options = null;
			this.fsFontTeam1.Size = new Size(238, 39);
			this.fsFontTeam1.TabIndex = 7;
			//
			//btnTextReset
			//
			this.btnTextReset.Location = new Point(268, 223);
			this.btnTextReset.Name = "btnTextReset";
			this.btnTextReset.Size = new Size(100, 23);
			this.btnTextReset.TabIndex = 5;
			this.btnTextReset.Text = "Reset All Text";
			this.btnTextReset.UseVisualStyleBackColor = true;
			//
			//tsTextMatchNumber
			//
			this.tsTextMatchNumber.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTextMatchNumber.BackColor = Color.Transparent;
			this.tsTextMatchNumber.BoxFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTextMatchNumber.BoxWidth = 150L;
			this.tsTextMatchNumber.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTextMatchNumber.LabelWidth = 80L;
			this.tsTextMatchNumber.Location = new Point(138, 136);
			this.tsTextMatchNumber.MaxLength = 20;
			this.tsTextMatchNumber.Name = "tsTextMatchNumber";
			this.tsTextMatchNumber.SelectionLength = 0;
			this.tsTextMatchNumber.SelectionStart = 0;
			this.tsTextMatchNumber.Size = new Size(230, 20);
			this.tsTextMatchNumber.TabIndex = 3;
			this.tsTextMatchNumber.Text = null;
			this.tsTextMatchNumber.TextLabel = "Match:";
			this.tsTextMatchNumber.UseSystemPasswordChar = false;
			//
			//tsTextPossession
			//
			this.tsTextPossession.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTextPossession.BackColor = Color.Transparent;
			this.tsTextPossession.BoxFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTextPossession.BoxWidth = 150L;
			this.tsTextPossession.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTextPossession.LabelWidth = 110L;
			this.tsTextPossession.Location = new Point(428, 497);
			this.tsTextPossession.MaxLength = 20;
			this.tsTextPossession.Name = "tsTextPossession";
			this.tsTextPossession.SelectionLength = 0;
			this.tsTextPossession.SelectionStart = 0;
			this.tsTextPossession.Size = new Size(260, 20);
			this.tsTextPossession.TabIndex = 14;
			this.tsTextPossession.Text = null;
			this.tsTextPossession.TextLabel = "Possession:";
			this.tsTextPossession.UseSystemPasswordChar = false;
			this.tsTextPossession.Visible = false;
			//
			//tsTextPeriod
			//
			this.tsTextPeriod.AutoValidate = AutoValidate.EnablePreventFocusChange;
			this.tsTextPeriod.BackColor = Color.Transparent;
			this.tsTextPeriod.BoxFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.tsTextPeriod.BoxWidth = 150L;
			this.tsTextPeriod.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.tsTextPeriod.LabelWidth = 80L;
			this.tsTextPeriod.Location = new Point(138, 110);
			this.tsTextPeriod.MaxLength = 12;
			this.tsTextPeriod.Name = "tsTextPeriod";
			this.tsTextPeriod.SelectionLength = 0;
			this.tsTextPeriod.SelectionStart = 0;
			this.tsTextPeriod.Size = new Size(230, 20);
			this.tsTextPeriod.TabIndex = 2;
			this.tsTextPeriod.Text = null;
			this.tsTextPeriod.TextLabel = "Period:";
			this.tsTextPeriod.UseSystemPasswordChar = false;
			//
			//tabWebRemote
			//
			this.tabWebRemote.Controls.Add(this.hrssWebRemote);
			this.tabWebRemote.Location = new Point(4, 22);
			this.tabWebRemote.Name = "tabWebRemote";
			this.tabWebRemote.Padding = new Padding(3);
			this.tabWebRemote.Size = new Size(932, 520);
			this.tabWebRemote.TabIndex = 4;
			this.tabWebRemote.Text = "Web Remote";
			this.tabWebRemote.UseVisualStyleBackColor = true;
			//
			//hrssWebRemote
			//
			this.hrssWebRemote.LocalEndPoint = null;
			this.hrssWebRemote.Location = new Point(291, 50);
			this.hrssWebRemote.Name = "hrssWebRemote";
			this.hrssWebRemote.Options = null;
			this.hrssWebRemote.Size = new Size(351, 400);
			this.hrssWebRemote.TabIndex = 0;
			//
			//tabDataOutput
			//
			this.tabDataOutput.Controls.Add(this.dosDataOutput);
			this.tabDataOutput.Location = new Point(4, 22);
			this.tabDataOutput.Name = "tabDataOutput";
			this.tabDataOutput.Padding = new Padding(3);
			this.tabDataOutput.Size = new Size(932, 520);
			this.tabDataOutput.TabIndex = 2;
			this.tabDataOutput.Text = "Data Output";
			this.tabDataOutput.UseVisualStyleBackColor = true;
			//
			//dosDataOutput
			//
			this.dosDataOutput.Location = new Point(241, 25);
			this.dosDataOutput.Name = "dosDataOutput";
			this.dosDataOutput.Options = null;
			this.dosDataOutput.Size = new Size(450, 470);
			this.dosDataOutput.TabIndex = 3;
			//
			//tabOther
			//
			this.tabOther.Controls.Add(this.lblOtherConfirm);
			this.tabOther.Controls.Add(this.chkConfirmCloseScoreboard);
			this.tabOther.Controls.Add(this.chkShowIntroScreenAtStartup);
			this.tabOther.Controls.Add(this.chkConfirmPeriodTimeReset);
			this.tabOther.Controls.Add(this.kdsKeyDebounce);
			this.tabOther.Controls.Add(this.psPictureTopRightPicture);
			this.tabOther.Controls.Add(this.psPictureTopLeftPicture);
			this.tabOther.Controls.Add(this.dtsDigitType);
			this.tabOther.Controls.Add(this.cdsTopDisplayContent);
			this.tabOther.Controls.Add(this.psScoreboardLogo);
			this.tabOther.Controls.Add(this.ldNotices);
			this.tabOther.Location = new Point(4, 22);
			this.tabOther.Name = "tabOther";
			this.tabOther.Padding = new Padding(3);
			this.tabOther.Size = new Size(932, 520);
			this.tabOther.TabIndex = 1;
			this.tabOther.Text = "Other";
			this.tabOther.UseVisualStyleBackColor = true;
			//
			//lblOtherConfirm
			//
			this.lblOtherConfirm.AutoSize = true;
			this.lblOtherConfirm.Location = new Point(20, 337);
			this.lblOtherConfirm.Name = "lblOtherConfirm";
			this.lblOtherConfirm.Size = new Size(156, 13);
			this.lblOtherConfirm.TabIndex = 3;
			this.lblOtherConfirm.Text = "Ask me to confirm the following:";
			//
			//chkConfirmCloseScoreboard
			//
			this.chkConfirmCloseScoreboard.AutoSize = true;
			this.chkConfirmCloseScoreboard.Location = new Point(40, 376);
			this.chkConfirmCloseScoreboard.Name = "chkConfirmCloseScoreboard";
			this.chkConfirmCloseScoreboard.Size = new Size(134, 17);
			this.chkConfirmCloseScoreboard.TabIndex = 5;
			this.chkConfirmCloseScoreboard.Text = "Closing the scoreboard";
			this.chkConfirmCloseScoreboard.UseVisualStyleBackColor = true;
			//
			//chkConfirmPeriodTimeReset
			//
			this.chkConfirmPeriodTimeReset.AutoSize = true;
			this.chkConfirmPeriodTimeReset.Location = new Point(40, 353);
			this.chkConfirmPeriodTimeReset.Name = "chkConfirmPeriodTimeReset";
			this.chkConfirmPeriodTimeReset.Size = new Size(108, 17);
			this.chkConfirmPeriodTimeReset.TabIndex = 4;
			this.chkConfirmPeriodTimeReset.Text = "Reset period time";
			this.chkConfirmPeriodTimeReset.UseVisualStyleBackColor = true;
			//
			//kdsKeyDebounce
			//
			this.kdsKeyDebounce.BackColor = Color.Transparent;
			this.kdsKeyDebounce.Location = new Point(23, 274);
			this.kdsKeyDebounce.Name = "kdsKeyDebounce";
			this.kdsKeyDebounce.Options = null;
			this.kdsKeyDebounce.Size = new Size(267, 38);
			this.kdsKeyDebounce.TabIndex = 2;
			//
			//psPictureTopRightPicture
			//
			this.psPictureTopRightPicture.BackColor = Color.Transparent;
			this.psPictureTopRightPicture.ButtonFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.psPictureTopRightPicture.ChangeButtonText = "Change";
			this.psPictureTopRightPicture.ClearButtonText = "Clear";
			this.psPictureTopRightPicture.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.psPictureTopRightPicture.Location = new Point(664, 25);
			this.psPictureTopRightPicture.Name = "psPictureTopRightPicture";
			this.psPictureTopRightPicture.Picture = null;
			this.psPictureTopRightPicture.PictureLabel = "Top right picture:";
			this.psPictureTopRightPicture.PictureSize = new Size(75, 75);
			this.psPictureTopRightPicture.Size = new Size(138, 91);
			this.psPictureTopRightPicture.TabIndex = 8;
			//
			//psPictureTopLeftPicture
			//
			this.psPictureTopLeftPicture.BackColor = Color.Transparent;
			this.psPictureTopLeftPicture.ButtonFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.psPictureTopLeftPicture.ChangeButtonText = "Change";
			this.psPictureTopLeftPicture.ClearButtonText = "Clear";
			this.psPictureTopLeftPicture.LabelFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.psPictureTopLeftPicture.Location = new Point(471, 25);
			this.psPictureTopLeftPicture.Name = "psPictureTopLeftPicture";
			this.psPictureTopLeftPicture.Picture = null;
			this.psPictureTopLeftPicture.PictureLabel = "Top left picture:";
			this.psPictureTopLeftPicture.PictureSize = new Size(75, 75);
			this.psPictureTopLeftPicture.Size = new Size(138, 91);
			this.psPictureTopLeftPicture.TabIndex = 7;
			//
			//dtsDigitType
			//
			this.dtsDigitType.AllowedDigitTypes = new GALRARIX.LED.LEDTypeEnum[] {GALRARIX.LED.LEDTypeEnum.Segments, GALRARIX.LED.LEDTypeEnum.SegmentsThicker, GALRARIX.LED.LEDTypeEnum.Dots59};
			this.dtsDigitType.BackColor = Color.Transparent;
			this.dtsDigitType.BoxWidth = 120L;
			this.dtsDigitType.DigitSize = 45L;
			this.dtsDigitType.DigitTypeLabel = "Digit type:";
			this.dtsDigitType.DigitTypeSetting = GALRARIX.LED.LEDTypeEnum.Segments;
			this.dtsDigitType.Location = new Point(23, 197);
			this.dtsDigitType.Name = "dtsDigitType";
			this.dtsDigitType.Size = new Size(158, 55);
			this.dtsDigitType.TabIndex = 1;
			//
			//cdsTopDisplayContent
			//
			this.cdsTopDisplayContent.AutoSize = true;
			this.cdsTopDisplayContent.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			this.cdsTopDisplayContent.BackColor = Color.Transparent;
			this.cdsTopDisplayContent.HeaderText = "Top of scoreboard displays:";
			this.cdsTopDisplayContent.Location = new Point(23, 25);
			this.cdsTopDisplayContent.MessageBoxWidth = 170;
			this.cdsTopDisplayContent.MessageLabel = "Scoreboard title:";
			this.cdsTopDisplayContent.MessageMaxLength = 120;
			this.cdsTopDisplayContent.Name = "cdsTopDisplayContent";
			this.cdsTopDisplayContent.Options = null;
			this.cdsTopDisplayContent.PictureBoxSize = new Size(230, 55);
			this.cdsTopDisplayContent.PictureLabel = "Scoreboard banner:";
			this.cdsTopDisplayContent.Size = new Size(343, 149);
			this.cdsTopDisplayContent.TabIndex = 0;
			//
			//ldNotices
			//
			this.ldNotices.Location = new Point(471, 322);
			this.ldNotices.Name = "ldNotices";
			this.ldNotices.NoticeLogger = null;
			this.ldNotices.Options = null;
			this.ldNotices.Size = new Size(439, 167);
			this.ldNotices.TabIndex = 10;
			//
			//tabScoreBannerDisplay
			//
			this.tabScoreBannerDisplay.Controls.Add(this.ctlScoreBannerDisplaySettings);
			this.tabScoreBannerDisplay.Location = new Point(4, 22);
			this.tabScoreBannerDisplay.Name = "tabScoreBannerDisplay";
			this.tabScoreBannerDisplay.Size = new Size(299, 24);
			this.tabScoreBannerDisplay.TabIndex = 11;
			this.tabScoreBannerDisplay.Text = "Score Banner Display";
			this.tabScoreBannerDisplay.UseVisualStyleBackColor = true;
			//
			//ctlScoreBannerDisplaySettings
			//
			this.ctlScoreBannerDisplaySettings.Config = null;
			this.ctlScoreBannerDisplaySettings.Location = new Point(179, 58);
			this.ctlScoreBannerDisplaySettings.Name = "ctlScoreBannerDisplaySettings";
			this.ctlScoreBannerDisplaySettings.Options = null;
			this.ctlScoreBannerDisplaySettings.ProgramName = "";
			this.ctlScoreBannerDisplaySettings.Size = new Size(628, 266);
			this.ctlScoreBannerDisplaySettings.TabIndex = 1;
			//
			//tabScoreBannerColors
			//
			this.tabScoreBannerColors.Controls.Add(this.tlpScoreBannerColors);
			this.tabScoreBannerColors.Location = new Point(4, 22);
			this.tabScoreBannerColors.Name = "tabScoreBannerColors";
			this.tabScoreBannerColors.Size = new Size(299, 24);
			this.tabScoreBannerColors.TabIndex = 12;
			this.tabScoreBannerColors.Text = "Score Banner Colors";
			this.tabScoreBannerColors.UseVisualStyleBackColor = true;
			//
			//tlpScoreBannerColors
			//
			this.tlpScoreBannerColors.ColumnCount = 1;
			this.tlpScoreBannerColors.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100.0F));
			this.tlpScoreBannerColors.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 20.0F));
			this.tlpScoreBannerColors.Controls.Add(this.ctlScoreBannerColorSettings, 0, 0);
			this.tlpScoreBannerColors.Dock = DockStyle.Fill;
			this.tlpScoreBannerColors.Location = new Point(0, 0);
			this.tlpScoreBannerColors.Name = "tlpScoreBannerColors";
			this.tlpScoreBannerColors.RowCount = 1;
			this.tlpScoreBannerColors.RowStyles.Add(new RowStyle(SizeType.Percent, 100.0F));
			this.tlpScoreBannerColors.RowStyles.Add(new RowStyle(SizeType.Absolute, 24.0F));
			this.tlpScoreBannerColors.Size = new Size(299, 24);
			this.tlpScoreBannerColors.TabIndex = 2;
			//
			//ctlScoreBannerColorSettings
			//
			this.ctlScoreBannerColorSettings.Anchor = AnchorStyles.Top;
			this.ctlScoreBannerColorSettings.AutoSize = true;
			this.ctlScoreBannerColorSettings.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			this.ctlScoreBannerColorSettings.Config = null;
			this.ctlScoreBannerColorSettings.Location = new Point(0, 0);
			this.ctlScoreBannerColorSettings.Margin = new Padding(0);
			this.ctlScoreBannerColorSettings.Name = "ctlScoreBannerColorSettings";
			this.ctlScoreBannerColorSettings.Options = null;
			this.ctlScoreBannerColorSettings.ProgramName = "";
			this.ctlScoreBannerColorSettings.Size = new Size(299, 24);
			this.ctlScoreBannerColorSettings.TabIndex = 1;
			//
			//btnRegistration
			//
			this.btnRegistration.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
			this.btnRegistration.Location = new Point(12, 564);
			this.btnRegistration.Name = "btnRegistration";
			this.btnRegistration.Size = new Size(130, 23);
			this.btnRegistration.TabIndex = 1;
			this.btnRegistration.Text = "Purchase Information";
			this.btnRegistration.UseVisualStyleBackColor = true;
			//
			//btnUpgradeOptions
			//
			this.btnUpgradeOptions.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
			this.btnUpgradeOptions.Location = new Point(148, 564);
			this.btnUpgradeOptions.Name = "btnUpgradeOptions";
			this.btnUpgradeOptions.Size = new Size(148, 23);
			this.btnUpgradeOptions.TabIndex = 2;
			this.btnUpgradeOptions.Text = "Import Options From v2";
			this.btnUpgradeOptions.UseVisualStyleBackColor = true;
			//
			//btnApply
			//
			this.btnApply.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnApply.Location = new Point(877, 564);
			this.btnApply.Name = "btnApply";
			this.btnApply.Size = new Size(75, 23);
			this.btnApply.TabIndex = 5;
			this.btnApply.Text = "Apply";
			this.btnApply.UseVisualStyleBackColor = true;
			//
			//TabControl1
			//
			this.TabControl1.Controls.Add(this.tabScoreBannerDisplay);
			this.TabControl1.Controls.Add(this.tabScoreBannerColors);
			this.TabControl1.Location = new Point(372, 564);
			this.TabControl1.Name = "TabControl1";
			this.TabControl1.SelectedIndex = 0;
			this.TabControl1.Size = new Size(307, 50);
			this.TabControl1.TabIndex = 6;
			this.TabControl1.Visible = false;
			//
			//frmOptions
			//
			this.AutoScaleDimensions = new SizeF(6.0F, 13.0F);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.ClientSize = new Size(964, 599);
			this.Controls.Add(this.TabControl1);
			this.Controls.Add(this.btnApply);
			this.Controls.Add(this.btnUpgradeOptions);
			this.Controls.Add(this.btnRegistration);
			this.Controls.Add(this.tcTabs);
			this.Controls.Add(this.btnCancel);
			this.Controls.Add(this.btnOk);
			this.FormBorderStyle = FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.Name = "frmOptions";
			this.StartPosition = FormStartPosition.Manual;
			this.Text = SCREEN_NAME;
			this.tcTabs.ResumeLayout(false);
			this.tabGameSetup.ResumeLayout(false);
			this.tabGameSetup.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength9).EndInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength8).EndInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength7).EndInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength6).EndInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength5).EndInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength4).EndInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength3).EndInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength2).EndInit();
			((System.ComponentModel.ISupportInitialize)this.tsTimeout2).EndInit();
			((System.ComponentModel.ISupportInitialize)this.tsTimeout1).EndInit();
			((System.ComponentModel.ISupportInitialize)this.tsPeriodLength1).EndInit();
			this.tabTeams.ResumeLayout(false);
			this.gbTeam2.ResumeLayout(false);
			this.gbTeam1.ResumeLayout(false);
			this.tabScreenConfiguration.ResumeLayout(false);
			this.tlpScreenConfiguration.ResumeLayout(false);
			this.tlpScreenConfiguration.PerformLayout();
			this.tlpScreenConfigurationMain.ResumeLayout(false);
			this.tlpScreenConfigurationMain.PerformLayout();
			this.gbBackgroundPictures.ResumeLayout(false);
			this.tlpScreenConfigurationItems.ResumeLayout(false);
			this.tlpScreenConfigurationItems.PerformLayout();
			this.tabVideos.ResumeLayout(false);
			this.tabVideos.PerformLayout();
			this.tabKeys.ResumeLayout(false);
			this.tabKeys.PerformLayout();
			this.tabColors.ResumeLayout(false);
			this.tabColors.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.nsSelectedElementDisplayScreenThickness).EndInit();
			this.tabSounds.ResumeLayout(false);
			this.tabText.ResumeLayout(false);
			this.tabText.PerformLayout();
			this.tabWebRemote.ResumeLayout(false);
			this.tabDataOutput.ResumeLayout(false);
			this.tabOther.ResumeLayout(false);
			this.tabOther.PerformLayout();
			this.tabScoreBannerDisplay.ResumeLayout(false);
			this.tabScoreBannerColors.ResumeLayout(false);
			this.tlpScoreBannerColors.ResumeLayout(false);
			this.tlpScoreBannerColors.PerformLayout();
			this.TabControl1.ResumeLayout(false);
			this.ResumeLayout(false);
		}
	}
}
