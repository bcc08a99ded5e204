/*
 * Wraps the options form's designer controls and option objects in properties whose setters lock
 * on the form instance and move event subscriptions from the old object to the new one. The form
 * is shown modeless through ShowAndExecute, which stores an apply callback and a close callback
 * for later use. Apply validates the options, runs the apply callback, and then records the screen
 * selector's current state as the restore point. Closing with OK validates again and can cancel
 * the close. Closing any other way restores the screen selector, with m_Loading raised so screen
 * events skip the registration check and window activation, and then the close callback runs.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using GALRARIX.Common;
namespace Wrestling_Scoreboard_Standard
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	internal partial class frmOptions : global::System.Windows.Forms.Form
	{

		/// <summary>
		/// Every property here uses the same pattern: the getter returns the backing field, and the
		/// setter is marked Synchronized. On an instance member, Synchronized locks the form
		/// instance itself while the value is stored. Properties whose control raises no handled
		/// event only store the value.
		/// </summary>
		internal virtual GALRARIX.Options.KeySelect ksWeightPlus1 {
			get {
				return _ksWeightPlus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ksWeightPlus1 = value;
			}
		}
		internal virtual GALRARIX.Options.KeySelect ksTeam2PlayerScoreMinus1 {
			get {
				return _ksTeam2PlayerScoreMinus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ksTeam2PlayerScoreMinus1 = value;
			}
		}
		internal virtual GALRARIX.Options.KeySelect ksTeam2PlayerScorePlus3 {
			get {
				return _ksTeam2PlayerScorePlus3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ksTeam2PlayerScorePlus3 = value;
			}
		}
		internal virtual GALRARIX.Options.KeySelect ksTeam2PlayerScorePlus2 {
			get {
				return _ksTeam2PlayerScorePlus2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ksTeam2PlayerScorePlus2 = value;
			}
		}
		internal virtual GALRARIX.Options.KeySelect ksTeam2PlayerScorePlus1 {
			get {
				return _ksTeam2PlayerScorePlus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ksTeam2PlayerScorePlus1 = value;
			}
		}
		internal virtual System.Windows.Forms.Label lblKeysTeam2 {
			get {
				return _lblKeysTeam2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblKeysTeam2 = value;
			}
		}
		internal virtual System.Windows.Forms.Label lblKeysClick {
			get {
				return _lblKeysClick;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblKeysClick = value;
			}
		}
		internal virtual System.Windows.Forms.Label lblKeysClock {
			get {
				return _lblKeysClock;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblKeysClock = value;
			}
		}
		internal virtual System.Windows.Forms.Label lblKeysTeam1 {
			get {
				return _lblKeysTeam1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblKeysTeam1 = value;
			}
		}
		internal virtual System.Windows.Forms.Label lblKeysPeriod {
			get {
				return _lblKeysPeriod;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblKeysPeriod = value;
			}
		}
		internal virtual System.Windows.Forms.Label lblKeysPossession {
			get {
				return _lblKeysPossession;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblKeysPossession = value;
			}
		}
		internal virtual System.Windows.Forms.Label lblKeysOther {
			get {
				return _lblKeysOther;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblKeysOther = value;
			}
		}
		internal virtual System.Windows.Forms.Button btnKeysReset {
			get {
				return _btnKeysReset;
			}

			// Click is removed from the outgoing button before the field changes and added to the
			// incoming one. Without the removal, a replaced button would still run
			// btnKeysReset_Click. Assigning null only detaches the handler and leaves no
			// subscription.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_btnKeysReset != null) {
					_btnKeysReset.Click -= btnKeysReset_Click;
				}

				_btnKeysReset = value;
				if (_btnKeysReset != null) {
					_btnKeysReset.Click += btnKeysReset_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.Button btnKeysPrint {
			get {
				return _btnKeysPrint;
			}

			// Same detach-then-attach order as the reset button, so only the button currently held
			// in the field raises btnKeysPrint_Click.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_btnKeysPrint != null) {
					_btnKeysPrint.Click -= btnKeysPrint_Click;
				}

				_btnKeysPrint = value;
				if (_btnKeysPrint != null) {
					_btnKeysPrint.Click += btnKeysPrint_Click;
				}
			}
		}
		internal virtual GALRARIX.OptionsModularUI.KeyDebounceSelect kdsKeyDebounce {
			get {
				return _kdsKeyDebounce;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_kdsKeyDebounce = value;
			}
		}
		internal virtual GALRARIX.Options.TextSelect tsTextPeriodTime {
			get {
				return _tsTextPeriodTime;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsTextPeriodTime = value;
			}
		}
		internal virtual GALRARIX.Options.KeySelect ksPeriodClockStop {
			get {
				return _ksPeriodClockStop;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ksPeriodClockStop = value;
			}
		}
		internal virtual GALRARIX.Options.KeySelect ksPeriodClockStart {
			get {
				return _ksPeriodClockStart;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ksPeriodClockStart = value;
			}
		}
		internal virtual System.Windows.Forms.TableLayoutPanel tlpScreenConfiguration {
			get {
				return _tlpScreenConfiguration;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tlpScreenConfiguration = value;
			}
		}
		internal virtual System.Windows.Forms.CheckBox chkConfirmCloseScoreboard {
			get {
				return _chkConfirmCloseScoreboard;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_chkConfirmCloseScoreboard = value;
			}
		}
		internal virtual System.Windows.Forms.CheckBox chkConfirmPeriodTimeReset {
			get {
				return _chkConfirmPeriodTimeReset;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_chkConfirmPeriodTimeReset = value;
			}
		}
		internal virtual System.Windows.Forms.Label lblOtherConfirm {
			get {
				return _lblOtherConfirm;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblOtherConfirm = value;
			}
		}
		internal virtual GALRARIX.Options.KeySelect ksShowCorrectionScreen {
			get {
				return _ksShowCorrectionScreen;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ksShowCorrectionScreen = value;
			}
		}
		internal virtual System.Windows.Forms.TabPage tabScoreBannerDisplay {
			get {
				return _tabScoreBannerDisplay;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tabScoreBannerDisplay = value;
			}
		}
		internal virtual System.Windows.Forms.TabPage tabScoreBannerColors {
			get {
				return _tabScoreBannerColors;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tabScoreBannerColors = value;
			}
		}
		internal virtual GALRARIX.ScoreBanner.DisplaySettings ctlScoreBannerDisplaySettings {
			get {
				return _ctlScoreBannerDisplaySettings;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ctlScoreBannerDisplaySettings = value;
			}
		}
		internal virtual GALRARIX.ScoreBanner.ColorSettings ctlScoreBannerColorSettings {
			get {
				return _ctlScoreBannerColorSettings;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ctlScoreBannerColorSettings = value;
			}
		}
		internal virtual System.Windows.Forms.TableLayoutPanel tlpScoreBannerColors {
			get {
				return _tlpScoreBannerColors;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tlpScoreBannerColors = value;
			}
		}
		internal virtual System.Windows.Forms.TableLayoutPanel tlpScreenConfigurationItems {
			get {
				return _tlpScreenConfigurationItems;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tlpScreenConfigurationItems = value;
			}
		}
		internal virtual System.Windows.Forms.CheckBox chkShowScoreBanner {
			get {
				return _chkShowScoreBanner;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_chkShowScoreBanner = value;
			}
		}
		internal virtual GALRARIX.Options.ColorSelect csSelectedElementDisplayScreenColor {
			get {
				return _csSelectedElementDisplayScreenColor;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_csSelectedElementDisplayScreenColor = value;
			}
		}
		internal virtual System.Windows.Forms.Label lblSelectedElementDisplayScreenThickness {
			get {
				return _lblSelectedElementDisplayScreenThickness;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblSelectedElementDisplayScreenThickness = value;
			}
		}
		internal virtual System.Windows.Forms.CheckBox chkSelectedElementDisplayScreenEnabled {
			get {
				return _chkSelectedElementDisplayScreenEnabled;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_chkSelectedElementDisplayScreenEnabled = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsPeriodLength1 {
			get {
				return _tsPeriodLength1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsPeriodLength1 = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsTimeout2 {
			get {
				return _tsTimeout2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsTimeout2 = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsTimeout1 {
			get {
				return _tsTimeout1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsTimeout1 = value;
			}
		}
		internal virtual GALRARIX.Options.NumberSelect nsSelectedElementDisplayScreenThickness {
			get {
				return _nsSelectedElementDisplayScreenThickness;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_nsSelectedElementDisplayScreenThickness = value;
			}
		}
		internal virtual System.Windows.Forms.TableLayoutPanel tlpScreenConfigurationMain {
			get {
				return _tlpScreenConfigurationMain;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tlpScreenConfigurationMain = value;
			}
		}
		internal virtual System.Windows.Forms.GroupBox gbBackgroundPictures {
			get {
				return _gbBackgroundPictures;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_gbBackgroundPictures = value;
			}
		}
		internal virtual System.Windows.Forms.CheckBox chkVideosEnabled {
			get {
				return _chkVideosEnabled;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_chkVideosEnabled = value;
			}
		}
		internal virtual System.Windows.Forms.Button btnRegistration {
			get {
				return _btnRegistration;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// The handler is built into a local delegate before use. Delegates made from the
				// same instance method on the same target compare equal, so this instance removes
				// the subscription that an earlier call to this setter added.
				EventHandler _btnRegistrationClickEventHandler = btnRegistration_Click;
				if (_btnRegistration != null) {
					_btnRegistration.Click -= _btnRegistrationClickEventHandler;
				}

				_btnRegistration = value;
				if (_btnRegistration != null) {
					_btnRegistration.Click += _btnRegistrationClickEventHandler;
				}
			}
		}
		internal virtual System.Windows.Forms.Button btnUpgradeOptions {
			get {
				return _btnUpgradeOptions;
			}

			// Same swap pattern, which keeps btnUpgradeOptions_Click attached only to the current
			// button.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_btnUpgradeOptions != null) {
					_btnUpgradeOptions.Click -= btnUpgradeOptions_Click;
				}

				_btnUpgradeOptions = value;
				if (_btnUpgradeOptions != null) {
					_btnUpgradeOptions.Click += btnUpgradeOptions_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.Button btnApply {
			get {
				return _btnApply;
			}

			// btnApply_Click is wired here, so the Apply button's validation and callback only run
			// while this property holds that button.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_btnApply != null) {
					_btnApply.Click -= btnApply_Click;
				}

				_btnApply = value;
				if (_btnApply != null) {
					_btnApply.Click += btnApply_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.Label lblKeysMatchNumberWeight {
			get {
				return _lblKeysMatchNumberWeight;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblKeysMatchNumberWeight = value;
			}
		}
		internal virtual GALRARIX.Options.ColorSelect csColorWeight {
			get {
				return _csColorWeight;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_csColorWeight = value;
			}
		}
		internal virtual GALRARIX.Options.TextSelect tsTeam2Player {
			get {
				return _tsTeam2Player;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsTeam2Player = value;
			}
		}
		internal virtual GALRARIX.Options.TextSelect tsTeam1Player {
			get {
				return _tsTeam1Player;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsTeam1Player = value;
			}
		}
		internal virtual GALRARIX.Options.ColorSelect csColorTeam2Score {
			get {
				return _csColorTeam2Score;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_csColorTeam2Score = value;
			}
		}
		internal virtual System.Windows.Forms.Label lblPeriodTimeDurations {
			get {
				return _lblPeriodTimeDurations;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_lblPeriodTimeDurations = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsPeriodLength9 {
			get {
				return _tsPeriodLength9;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsPeriodLength9 = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsPeriodLength8 {
			get {
				return _tsPeriodLength8;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsPeriodLength8 = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsPeriodLength7 {
			get {
				return _tsPeriodLength7;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsPeriodLength7 = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsPeriodLength6 {
			get {
				return _tsPeriodLength6;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsPeriodLength6 = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsPeriodLength5 {
			get {
				return _tsPeriodLength5;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsPeriodLength5 = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsPeriodLength4 {
			get {
				return _tsPeriodLength4;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsPeriodLength4 = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsPeriodLength3 {
			get {
				return _tsPeriodLength3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsPeriodLength3 = value;
			}
		}
		internal virtual GALRARIX.Options.TimeSelect2 tsPeriodLength2 {
			get {
				return _tsPeriodLength2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_tsPeriodLength2 = value;
			}
		}
		internal virtual System.Windows.Forms.TabControl TabControl1 {
			get {
				return _TabControl1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_TabControl1 = value;
			}
		}
		internal virtual System.Windows.Forms.CheckBox chkUseTeamScores {
			get {
				return _chkUseTeamScores;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_chkUseTeamScores = value;
			}
		}
		internal virtual GALRARIX.Options.ColorSelect csColorTeam1PlayerName {
			get {
				return _csColorTeam1PlayerName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_csColorTeam1PlayerName = value;
			}
		}
		internal virtual GALRARIX.Options.ColorSelect csColorTeam2PlayerName {
			get {
				return _csColorTeam2PlayerName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_csColorTeam2PlayerName = value;
			}
		}
		internal virtual GALRARIX.OptionsModularUI.FontSelect fsFontTeam2PlayerName {
			get {
				return _fsFontTeam2PlayerName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_fsFontTeam2PlayerName = value;
			}
		}
		internal virtual GALRARIX.OptionsModularUI.FontSelect fsFontTeam1PlayerName {
			get {
				return _fsFontTeam1PlayerName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_fsFontTeam1PlayerName = value;
			}
		}

		#region  Private Variables 

		/// <summary>
		/// The scoreboard reference carries no events. It is set through the public Scoreboard
		/// property and cleared when the form is disposed. The registration check in
		/// pssScreens_PositionUsingCoordinatesSelecting dereferences it, so it must be set before
		/// that event can fire outside loading.
		/// </summary>
		private WrestlingScoreboardStandard m_oScoreboard {
			get { return _m_oScoreboard; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_m_oScoreboard = value;
			}
		}

		private GALRARIX.HttpRemote2.HttpRemoteServerSelectManager m_oWebRemoteSelectManager {
			get {
				return _m_oWebRemoteSelectManager;
			}
			// The RunningChanging subscription follows the manager object. Replacing the manager
			// stops notifications from the old one, and setting null leaves the form unsubscribed.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_m_oWebRemoteSelectManager != null) {
					_m_oWebRemoteSelectManager.RunningChanging -= m_oWebRemoteSelectManager_RunningChanging;
				}
				_m_oWebRemoteSelectManager = value;
				if (_m_oWebRemoteSelectManager != null) {
					_m_oWebRemoteSelectManager.RunningChanging += m_oWebRemoteSelectManager_RunningChanging;
				}
			}
		}
		private GALRARIX.OptionsModular.BooleanOption m_oSelectedElementDisplayScreenEnabled {
			get {
				return _m_oSelectedElementDisplayScreenEnabled;
			}
			// ValueChanged on this BooleanOption is moved to each newly assigned option object.
			// Reassigning the same kind of option therefore does not stack a second handler on the
			// new one.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_m_oSelectedElementDisplayScreenEnabled != null) {
					_m_oSelectedElementDisplayScreenEnabled.ValueChanged -= m_oSelectedElementDisplayScreenEnabled_ValueChanged;
				}
				_m_oSelectedElementDisplayScreenEnabled = value;
				if (_m_oSelectedElementDisplayScreenEnabled != null) {
					_m_oSelectedElementDisplayScreenEnabled.ValueChanged += m_oSelectedElementDisplayScreenEnabled_ValueChanged;
				}
			}
		}
		private GALRARIX.OptionsModular.BooleanOption m_oDataOutputEnabled {
			get {
				return _m_oDataOutputEnabled;
			}
			// Same swap for the data-output flag. The handler only ever hears the option object
			// currently stored.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_m_oDataOutputEnabled != null) {
					_m_oDataOutputEnabled.ValueChanged -= m_oDataOutputEnabled_ValueChanged;
				}
				_m_oDataOutputEnabled = value;
				if (_m_oDataOutputEnabled != null) {
					_m_oDataOutputEnabled.ValueChanged += m_oDataOutputEnabled_ValueChanged;
				}
			}
		}
		private GALRARIX.OptionsModular.BooleanOption m_oVideosEnabled {
			get {
				return _m_oVideosEnabled;
			}
			// Same swap for the videos flag, with m_oVideosEnabled_ValueChanged attached to the
			// current option only.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_m_oVideosEnabled != null) {
					_m_oVideosEnabled.ValueChanged -= m_oVideosEnabled_ValueChanged;
				}
				_m_oVideosEnabled = value;
				if (_m_oVideosEnabled != null) {
					_m_oVideosEnabled.ValueChanged += m_oVideosEnabled_ValueChanged;
				}
			}
		}
		private GALRARIX.OptionsModular.PictureOption m_oPictureTopLeftPicture {
			get {
				return _m_oPictureTopLeftPicture;
			}
			// PictureOption objects use the same ValueChanged swap. The top-left picture and the
			// top-right picture each have their own handler.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_m_oPictureTopLeftPicture != null) {
					_m_oPictureTopLeftPicture.ValueChanged -= m_oPictureTopLeftPicture_ValueChanged;
				}
				_m_oPictureTopLeftPicture = value;
				if (_m_oPictureTopLeftPicture != null) {
					_m_oPictureTopLeftPicture.ValueChanged += m_oPictureTopLeftPicture_ValueChanged;
				}
			}
		}
		private GALRARIX.OptionsModular.PictureOption m_oPictureTopRightPicture {
			get {
				return _m_oPictureTopRightPicture;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_m_oPictureTopRightPicture != null) {
					_m_oPictureTopRightPicture.ValueChanged -= m_oPictureTopRightPicture_ValueChanged;
				}
				_m_oPictureTopRightPicture = value;
				if (_m_oPictureTopRightPicture != null) {
					_m_oPictureTopRightPicture.ValueChanged += m_oPictureTopRightPicture_ValueChanged;
				}
			}
		}

		#endregion

		#region  Public Functions 

		/// <summary>
		/// Show is modeless and returns at once, so the callbacks are stored for btnApply_Click and
		/// OnFormClosed to call later. Centering happens before Show so the form appears in place.
		/// Either callback may be null, because both call sites check before invoking.
		/// </summary>
		public void ShowAndExecute(GALRARIX.Common.FormWrapper owner, ExecuteDelegate ApplyCallback, ExecuteDelegate CloseCallback)
		{
			m_oApplyCallback = ApplyCallback;
			m_oCloseCallback = CloseCallback;
			CenterInOwner(owner);
			this.Show();
		}
		/// <summary>
		/// Meant to be called after the form is visible. It only forwards the supplied info to
		/// ShowMessages.
		/// </summary>
		public void DoPostShowActions(ShowOptionsInfo TheShowOptionsInfo)
		{
			ShowMessages(TheShowOptionsInfo);
		}

		/// <summary>
		/// Centers the form in the owner
		/// </summary>
		/// <remarks></remarks>
		public void CenterInOwner(GALRARIX.Common.FormWrapper owner)
		{
			// With no owner, the form is centered in the primary screen's working area, which
			// excludes the taskbar. If there is no primary screen, nothing is moved and the form
			// keeps its current position.
			if (owner == null) {
				if (System.Windows.Forms.Screen.PrimaryScreen != null) {
					CommonFunctions.CenterFormInParentBounds(this, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea);
				}
			}
			else {
				// With an owner, the form is centered over the owner's bounds rather than over the
				// screen.
				CommonFunctions.CenterFormInParentBounds(this, owner.Bounds);
			}
		}

		public void SwitchToTab(OptionsTabEnum TheTab)
		{

			// Only Teams and Videos select a tab. Any other enum value falls through, and the
			// currently selected tab stays as it is.
			switch (TheTab) {
				case OptionsTabEnum.Teams:
					this.tcTabs.SelectTab(tabTeams);
					break;

				case OptionsTabEnum.Videos:
					this.tcTabs.SelectTab(tabVideos);
					break;


			}
		}

		#endregion

		#region  Public Properties 

		/// <summary>
		/// Plain pass-through: the assigned object is stored as given, with no copy or validation
		/// in this property.
		/// </summary>
		public ScoreboardOptions Options {
			get { return m_oOptions; }
			set {
				m_oOptions = value;
			}
		}
		public NonSavedOptions NonSavedOptions {
			get { return m_oNonSavedOptions; }
			set {
				m_oNonSavedOptions = value;
			}
		}
		public WrestlingScoreboardStandard Scoreboard {
			get { return m_oScoreboard; }
			set {
				m_oScoreboard = value;
			}
		}
		#endregion

		#region  Control Event Handlers 

		/// <summary>
		/// Setting DialogResult before Close makes frmOptions_FormClosing validate the options. If
		/// validation fails, the close is cancelled and the form stays open.
		/// </summary>
		private void btnOk_Click(object sender, EventArgs e)
		{
			this.DialogResult = DialogResult.OK;
			this.Close();
		}

		/// <summary>
		/// A non-OK result makes OnFormClosed roll the screen selector back before the close
		/// callback runs.
		/// </summary>
		private void btnCancel_Click(object sender, EventArgs e)
		{
			this.DialogResult = DialogResult.Cancel;
			this.Close();
		}

		private void btnApply_Click(object sender, EventArgs e)
		{
			// When validation fails, neither the callback nor the restore-point update happens, so
			// a later Cancel still rolls back to the previous restore point.
			if (!CheckOptionsValid())
				return;

			if (m_oApplyCallback != null) {
				m_oApplyCallback();
			}

			// This runs after the callback, so the restore point becomes the state that was just
			// applied. For example, after Apply and then Cancel, RestoreState returns to the
			// applied screens rather than the screens present when the form opened.
			pssScreens.UseCurrentStateForRestore();
		}

		private void frmOptions_Disposed(object sender, EventArgs e)
		{
			// Dropping the scoreboard reference keeps the disposed form from holding it.
			// m_oOptionsSyncingFromMainScoreboard is disposed here, so it must not be used after
			// disposal.
			m_oScoreboard = null;
			m_oOptionsSyncingFromMainScoreboard.Dispose();
		}

		private void frmOptions_FormClosing(object sender, FormClosingEventArgs e)
		{
			// Only the OK path is validated. Cancel or the window's close box passes straight
			// through to OnFormClosed.
			if (this.DialogResult == DialogResult.OK) {
				if (!CheckOptionsValid()) {
					e.Cancel = true;
					// Resetting DialogResult to None matters because the form stays open. A later
					// close by the close box is then not treated as OK and goes down the restore
					// path instead.
					this.DialogResult = DialogResult.None;
				}
			}
		}

		/// <summary>
		/// This runs only after the close is final, that is, after FormClosing was not cancelled.
		/// </summary>
		protected override void OnFormClosed(FormClosedEventArgs e)
		{
			if (this.DialogResult != DialogResult.OK) {
				// Set flag to true.  This is cheating.  This flag really is to
				// help with the LoadOptions function, which simply notified
				// the ScreensChanged() for the child screens.  However, that causes 
				// a recall and since the options are being restored,
				// memory bad thing can happen.  So we'll say we're
				// still loading.

				m_Loading = true;
				// RestoreState returns the screen selector to the state recorded by the last
				// UseCurrentStateForRestore call. m_Loading is cleared straight after, so screen
				// events behave normally again.
				pssScreens.RestoreState();
				m_Loading = false;


			}


			// The close callback runs on both the OK and the non-OK path, and always after any
			// screen restore.
			if (m_oCloseCallback != null) {
				m_oCloseCallback();
			}

			// Calling the base last raises FormClosed to other subscribers only after restore and
			// callback are done.
			base.OnFormClosed(e);
		}

		#endregion

		#region  Other Event Handlers 

		private void pssScreens_PositionUsingCoordinatesSelecting(GALRARIX.NetworkScoreboard.ProfileScreenSelector sender, GALRARIX.NetworkScoreboard.ProfileScreenSelector.PositionUsingCoordinatesSelectingEventArgs e)
		{
			// While loading, which includes the restore in OnFormClosed, the registration check is
			// skipped and the selection goes through.
			if (m_Loading)
				return;

			// Only a Disable return cancels the selection. Any other feature state leaves e.Cancel
			// unchanged, so positioning by coordinates proceeds.
			if (m_oScoreboard.RegistrationFeatureEnable(WrestlingScoreboardStandard.LicensedFeatureTypeEnum.PositionScreensUsingCoordinates, this) == GALRARIX.Registration.RegMain.FeatureStateReturn.Disable) {
				e.Cancel = true;
			}
		}
		private void pssScreens_ProfileScreenChanged(GALRARIX.NetworkScoreboard.ProfileScreenSelector sender, GALRARIX.NetworkScoreboard.ProfileScreenSelector.ProfileScreenChangedEventArgs e)
		{
			// Add and Edit both bring the form forward. Any other change type is ignored.
			switch (e.ChangeType) {
				case GALRARIX.NetworkScoreboard.ProfileScreenSelector.ProfileScreenChangeTypeEnum.Add:
					BringToFrontIfVisible();
					break;
				case GALRARIX.NetworkScoreboard.ProfileScreenSelector.ProfileScreenChangeTypeEnum.Edit:
					BringToFrontIfVisible();
					break;
			}
		}
		/// <summary>
		/// Does nothing while loading or while the form is hidden. Otherwise Activate brings the
		/// form to the front and gives it focus.
		/// </summary>
		private void BringToFrontIfVisible()
		{
			if (m_Loading)
				return;
			if (!this.Visible)
				return;
			this.Activate();
		}

		#endregion

	}
}
