/*
 * Keeps options-form controls in step with option values, and gates some features through the
 * scoreboard's registration check. Each handler that turns on a gated feature calls
 * m_oScoreboard.RegistrationFeatureEnable. On Disable, it either cancels the change or writes the
 * option back to its off value. Each gate skips the check while m_Loading is set, so values
 * restored during loading or an upgrade are not checked. The nested BindingSetting classes pair an
 * option that has a default with the control showing it.
 */
using System;
using GALRARIX.Common;
using GALRARIX.NetworkScoreboard;
using GALRARIX.OptionsModular;
using GALRARIX.Registration;

namespace Wrestling_Scoreboard_Standard
{
    internal partial class frmOptions
    {
        #region "Events"
        /// <summary>
        /// Only an attempt to enable a control-screen group outside loading is checked. If the
        /// ControlScreen feature reports Disable, Cancel keeps the group disabled; disabling, or
        /// changing a non-control group, passes unchecked.
        /// </summary>
        private void pssScreens_ProfileScreenTypeGroupEnabledChanging(ProfileScreenSelector sender, ProfileScreenTypeGroup ProfileScreenTypeGroup, bool NewEnabled, ref bool Cancel)
        {
            if (m_Loading == true) return;
            if (NewEnabled == false) return;
            if (m_oScoreboard.ProfileScreenTypeGroupIsControlScreen(ProfileScreenTypeGroup) == false) return;
            if (m_oScoreboard.RegistrationFeatureEnable(WrestlingScoreboardStandard.LicensedFeatureTypeEnum.ControlScreen, this) == RegMain.FeatureStateReturn.Disable)
            {
                Cancel = true;
            }
        }

        /// <summary>
        /// Hides this form while the size and position wizard is visible, and shows it again once
        /// the wizard is hidden.
        /// </summary>
        private void pssScreens_SizePositionWizardVisibleChanged(ProfileScreenSelector sender, bool IsVisible)
        {
            this.Visible = !IsVisible;
        }

        private void btnTeam1Export_Click(object sender, EventArgs e)
        {
            UIHelper.ExportTeam(m_oOptions.Team1, m_oScoreboard);
        }

        private void btnTeam1Import_Click(object sender, EventArgs e)
        {
            UIHelper.ImportTeam(m_oOptions.Team1, m_oScoreboard, null);
        }

        private void btnTeam2Export_Click(object sender, EventArgs e)
        {
            UIHelper.ExportTeam(m_oOptions.Team2, m_oScoreboard);
        }

        private void btnTeam2Import_Click(object sender, EventArgs e)
        {
            UIHelper.ImportTeam(m_oOptions.Team2, m_oScoreboard, null);
        }

        /// <summary>
        /// Each reset button hands one group of binding settings and its confirmation question to
        /// ResetBindingSettings.
        /// </summary>
        private void btnTextReset_Click(object sender, EventArgs e)
        {
            ResetBindingSettings(m_oTextTabTextSettings, "Are you sure you want to reset all text?");
        }

        private void btnColorsReset_Click(object sender, EventArgs e)
        {
            ResetBindingSettings(m_oColorTabColorSettings, "Are you sure you want to reset all colors?");
        }

        private void btnFontReset_Click(object sender, EventArgs e)
        {
            ResetBindingSettings(m_oTextTabFontSettings, "Are you sure you want to reset all fonts?");
        }

        private void btnKeysPrint_Click(object sender, EventArgs e)
        {
            CommonFunctions.PrintControl(this, tabKeys, true);
        }

        private void frmOptions_Resize(object sender, EventArgs e)
        {
            this.Refresh();
        }

        private void m_oSelectedElementDisplayScreenEnabled_ValueChanged(BaseOptionValue<bool> sender, bool NewValue)
        {
            UpdateForSelectedElementDisplayScreenEnabled();
        }

        /// <summary>
        /// Returns early while the option is still null, so a call made before the option exists
        /// does nothing. Otherwise the color selector, thickness label and thickness selector are
        /// enabled exactly when the option is true.
        /// </summary>
        private void UpdateForSelectedElementDisplayScreenEnabled()
        {
            if (m_oSelectedElementDisplayScreenEnabled == null) return;
            csSelectedElementDisplayScreenColor.Enabled = m_oSelectedElementDisplayScreenEnabled.Value;
            lblSelectedElementDisplayScreenThickness.Enabled = m_oSelectedElementDisplayScreenEnabled.Value;
            nsSelectedElementDisplayScreenThickness.Enabled = m_oSelectedElementDisplayScreenEnabled.Value;
        }

        /// <summary>
        /// Only a change to true, made outside loading, is checked. On Disable the option is
        /// written back to false; a false value needs no check here.
        /// </summary>
        private void m_oDataOutputEnabled_ValueChanged(BaseOptionValue<bool> sender, bool NewValue)
        {
            if (m_Loading == true) return;
            if (NewValue)
            {
                if (m_oScoreboard.RegistrationFeatureEnable(WrestlingScoreboardStandard.LicensedFeatureTypeEnum.DataOutput, this) == RegMain.FeatureStateReturn.Disable)
                {
                    m_oDataOutputEnabled.Value = false;
                    return;
                }
            }
        }

        /// <summary>
        /// Uses the cancelable RunningChanging event, so a refused web remote start is blocked
        /// before the server runs rather than stopped afterwards.
        /// </summary>
        private void m_oWebRemoteSelectManager_RunningChanging(GALRARIX.HttpRemote2.HttpRemoteServerSelectManager sender, bool NewRunning, ref bool Cancel)
        {
            if (m_Loading == true) return;
            if (NewRunning)
            {
                if (m_oScoreboard.RegistrationFeatureEnable(WrestlingScoreboardStandard.LicensedFeatureTypeEnum.WebRemote, this) == RegMain.FeatureStateReturn.Disable)
                {
                    Cancel = true;
                    return;
                }
            }
        }

        /// <summary>
        /// The registration check is skipped during loading, but UpdateForVideosEnabled still runs,
        /// so the player control matches the loaded value. A refused enable writes false back and
        /// returns without refreshing the player here.
        /// </summary>
        private void m_oVideosEnabled_ValueChanged(BaseOptionValue<bool> sender, bool NewValue)
        {
            if (NewValue)
            {
                if (m_Loading == false)
                {
                    if (m_oScoreboard.RegistrationFeatureEnable(WrestlingScoreboardStandard.LicensedFeatureTypeEnum.Videos, this) == RegMain.FeatureStateReturn.Disable)
                    {
                        m_oVideosEnabled.Value = false;
                        return;
                    }
                }
            }
            UpdateForVideosEnabled();
        }

        private void UpdateForVideosEnabled()
        {
            vpsVideoPlayer.Enabled = m_oVideosEnabled.Value;
        }

        private void m_oPictureTopLeftPicture_ValueChanged(BaseOptionValue<string> sender, string NewValue)
        {
            TopLeftRightPicturesChanged();
        }

        private void m_oPictureTopRightPicture_ValueChanged(BaseOptionValue<string> sender, string NewValue)
        {
            TopLeftRightPicturesChanged();
        }

        /// <summary>
        /// Combines both picture paths into one flag that is true when either path is non-empty,
        /// and acts only when that flag changes. So editing one path while the other is already set
        /// does not ask again. Example: previous flag false, left path set, right empty gives true;
        /// the flag is stored, and outside loading it is checked; on Disable both paths are
        /// cleared.
        /// </summary>
        private void TopLeftRightPicturesChanged()
        {
            bool oEnabled;
            bool bEnabled;

            // Returns before touching the stored flag while no scoreboard is set.
            if (m_oScoreboard == null) return;
            oEnabled = false;
            if (!string.IsNullOrEmpty(m_oPictureTopLeftPicture.Value)) oEnabled = true;
            if (!string.IsNullOrEmpty(m_oPictureTopRightPicture.Value)) oEnabled = true;
            bEnabled = oEnabled;
            // The flag is stored before the loading test. Pictures that arrive during loading
            // therefore become the baseline and are not checked later, unless both paths are
            // emptied and one is set again.
            if (m_TopLeftRightPicturesPrevEnabled == bEnabled) return;
            m_TopLeftRightPicturesPrevEnabled = bEnabled;
            if (m_Loading == true) return;
            if (bEnabled == false) return;
            if (m_oScoreboard.RegistrationFeatureEnable(WrestlingScoreboardStandard.LicensedFeatureTypeEnum.TopLeftRightPictures, this) == RegMain.FeatureStateReturn.Disable)
            {
                // Clearing both paths brings the combined flag back to false.
                m_oPictureTopLeftPicture.Value = "";
                m_oPictureTopRightPicture.Value = "";
            }
        }

        private void btnRegistration_Click(object sender, EventArgs e)
        {
            m_oScoreboard.ShowPurchaseInfo(this);
        }

        private void btnUpgradeOptions_Click(object sender, EventArgs e)
        {
            DoUpgradeOptions();
        }

        private void DoUpgradeOptions()
        {
            ShowOptionsInfo ImportInfo;
            IOptionsUpgrader Upgrader;

            ImportInfo = new ShowOptionsInfo();
            // Ends with nothing changed when the scoreboard returns no upgrader.
            Upgrader = m_oScoreboard.PromptToUpgradeOptions(OptionsUpgradePrompt.UpgradeModeEnum.UserChoseToUpgrade, this);
            if (Upgrader == null) return;
            // m_Loading is raised around the import and refresh, so the feature gates in the
            // value-change handlers do not prompt for each restored value.
            m_Loading = true;
            Upgrader.InsertPreviousVersionOptions(m_oOptions, m_oScoreboard, this);
            RefreshAfterImport();
            m_Loading = false;
            // Brings the form forward again before showing the completion message, named with the
            // upgrader's previous program name, and the review message.
            this.Activate();
            ImportInfo.ShowImportCompletedMessageProgramName = Upgrader.PreviousVersionProgramName;
            ImportInfo.ShowImportReviewMessage = true;
            ShowMessages(ImportInfo);
        }

        private void RefreshAfterImport()
        {
            // Assigns the player's options to itself, so its setter runs again after the import;
            // the screen selector gets the scoreboard again for the same purpose.
            vpsVideoPlayer.Options = vpsVideoPlayer.Options;
            pssScreens.Scoreboard = m_oScoreboard;
            // The web remote manager may not exist, so it is reloaded only when set.
            if (m_oWebRemoteSelectManager != null) m_oWebRemoteSelectManager.LoadOptionsToSelect();
        }
        #endregion

        public delegate void ExecuteDelegate();

        public enum OptionsTabEnum
        {
            None,
            Teams,
            Videos
        }

        private interface IBindingSetting
        {
            IBaseOptionHasDefault Option { get; }
        }

        /// <summary>
        /// Pairs an option that has a default with the control that edits it. The explicit
        /// interface property lets code that holds only IBindingSetting reach the option without
        /// knowing either type argument.
        /// </summary>
        private class BindingSetting<OptionType, ControlType> : IBindingSetting
            where OptionType : IBaseOptionHasDefault
        {
            private OptionType m_oOption;
            private ControlType m_oControl;

            public BindingSetting(OptionType TheOption, ControlType TheControl)
            {
                m_oOption = TheOption;
                m_oControl = TheControl;
            }

            public OptionType Option
            {
                get
                {
                    return m_oOption;
                }
            }

            public ControlType Control
            {
                get
                {
                    return m_oControl;
                }
            }

            IBaseOptionHasDefault IBindingSetting.Option
            {
                get
                {
                    return m_oOption;
                }
            }
        }

        /// <summary>
        /// TextSetting, FontSetting, ColorSetting and KeySetting only fix the type arguments, one
        /// kind of option with its matching control.
        /// </summary>
        private class TextSetting : BindingSetting<StringOption, GALRARIX.Options.TextSelect>
        {
            public TextSetting(StringOption TheOption, GALRARIX.Options.TextSelect TheControl)
                : base(TheOption, TheControl)
            {
            }
        }

        private class FontSetting : BindingSetting<FontOption, GALRARIX.OptionsModularUI.FontSelect>
        {
            public FontSetting(FontOption TheOption, GALRARIX.OptionsModularUI.FontSelect TheControl)
                : base(TheOption, TheControl)
            {
            }
        }

        private class ColorSetting : BindingSetting<ColorOption, GALRARIX.Options.ColorSelect>
        {
            public ColorSetting(ColorOption TheOption, GALRARIX.Options.ColorSelect TheControl)
                : base(TheOption, TheControl)
            {
            }
        }

        private class KeySetting : BindingSetting<KeyOption, GALRARIX.Options.KeySelect>
        {
            public KeySetting(KeyOption TheOption, GALRARIX.Options.KeySelect TheControl)
                : base(TheOption, TheControl)
            {
            }
        }
    }
}
