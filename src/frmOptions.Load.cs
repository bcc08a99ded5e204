/*
 * Builds the options dialog's editors around a working copy of the scoreboard options (m_oOptions)
 * and checks that copy before it is accepted. The load handler pairs each option with its editor
 * control, registers those pairs with the binding collections, hands whole option groups to the
 * service editors, and then adds followers that push live scoreboard changes into the copy. The
 * key, text, font and color arrays built at load are kept in fields because the keys reset button
 * and the key clash check reuse them. GetOptionsProblem both returns the first problem found and
 * switches to the tab where it can be mended, and CheckOptionsValid shows that text.
 * OptionFollower subscribes to a live option's change event in its constructor and stays
 * subscribed until Dispose.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.HttpRemote2;
using GALRARIX.OptionsModular;

namespace Wrestling_Scoreboard_Standard
{
    internal partial class frmOptions
    {
        /// <summary>
        /// Binds every tab's editors to the options copy, then hooks the licensed options and the
        /// services' editors; loading ends only after all of it.
        /// </summary>
        private void frmOptions_Load(object sender, EventArgs e)
        {
            // Every editor below binds to m_oOptions, not to m_oScoreboard.Options (read as Live
            // further down), so edits in the dialog change only the copy.
            ScoreboardOptions o = m_oOptions;
            // Kept as a field for btnKeysReset_Click and GetOptionsProblem. GetOptionsProblem
            // walks this array in order, so if two actions share a key, the later action's label
            // is the one reported.
            m_oKeysSettings = new[]
            {
                new KeySetting(o.KeyPeriodClockStart, ksPeriodClockStart), new KeySetting(o.KeyPeriodClockStop, ksPeriodClockStop),
                new KeySetting(o.KeyPeriodClockReset, ksPeriodClockReset), new KeySetting(o.KeyTimeout1, ksTimeout1),
                new KeySetting(o.KeyTimeout2, ksTimeout2), new KeySetting(o.KeyShowGameClockTimeOfDay, ksShowGameClockTimeOfDay),
                new KeySetting(o.KeyPeriodPlus1, ksPeriodPlus1), new KeySetting(o.KeyPeriodMinus1, ksPeriodMinus1),
                new KeySetting(o.KeyClearValue, ksClearValue), new KeySetting(o.KeyNewMatch, ksNewMatch),
                new KeySetting(o.KeyBuzzerSound, ksBuzzerSound), new KeySetting(o.KeyShowScoreboard, ksShowScoreboard),
                new KeySetting(o.KeyShowCorrectionScreen, ksShowCorrectionScreen),
                new KeySetting(o.KeyTeam1PlayerScorePlus1, ksTeam1PlayerScorePlus1), new KeySetting(o.KeyTeam1PlayerScorePlus2, ksTeam1PlayerScorePlus2),
                new KeySetting(o.KeyTeam1PlayerScorePlus3, ksTeam1PlayerScorePlus3), new KeySetting(o.KeyTeam1PlayerScoreMinus1, ksTeam1PlayerScoreMinus1),
                new KeySetting(o.KeyTeam2PlayerScorePlus1, ksTeam2PlayerScorePlus1), new KeySetting(o.KeyTeam2PlayerScorePlus2, ksTeam2PlayerScorePlus2),
                new KeySetting(o.KeyTeam2PlayerScorePlus3, ksTeam2PlayerScorePlus3), new KeySetting(o.KeyTeam2PlayerScoreMinus1, ksTeam2PlayerScoreMinus1),
                new KeySetting(o.KeyTeam1TeamScorePlus1, ksTeam1TeamScorePlus1), new KeySetting(o.KeyTeam1TeamScoreMinus1, ksTeam1TeamScoreMinus1),
                new KeySetting(o.KeyTeam2TeamScorePlus1, ksTeam2TeamScorePlus1), new KeySetting(o.KeyTeam2TeamScoreMinus1, ksTeam2TeamScoreMinus1),
                new KeySetting(o.KeyMatchNumberPlus1, ksMatchNumberPlus1), new KeySetting(o.KeyMatchNumberMinus1, ksMatchNumberMinus1),
                new KeySetting(o.KeyWeightPlus1, ksWeightPlus1), new KeySetting(o.KeyWeightMinus1, ksWeightMinus1)
            };
            // Only these four texts are in the array; the player and team name texts are bound one
            // by one further down.
            m_oTextTabTextSettings = new[]
            {
                new TextSetting(o.TextPeriod, tsTextPeriod), new TextSetting(o.TextPeriodTime, tsTextPeriodTime),
                new TextSetting(o.TextMatchNumber, tsTextMatchNumber), new TextSetting(o.TextWeight, tsTextWeight)
            };
            m_oTextTabFontSettings = new[]
            {
                new FontSetting(o.FontTeam1Name, fsFontTeam1), new FontSetting(o.FontTeam2Name, fsFontTeam2),
                new FontSetting(o.FontTeam1PlayerName, fsFontTeam1PlayerName), new FontSetting(o.FontTeam2PlayerName, fsFontTeam2PlayerName),
                new FontSetting(o.FontScoreboardTitle, fsFontScoreboardTitle), new FontSetting(o.FontOtherFieldHeaders, fsFontOtherFieldHeaders)
            };
            // The display screen's selected-element color is in this array too, so it is bound
            // through the same loop as the scoreboard colors.
            m_oColorTabColorSettings = new[]
            {
                new ColorSetting(o.ColorBackground, csColorBackground), new ColorSetting(o.ColorNumberBackground, csColorNumberBackground),
                new ColorSetting(o.ColorTextAndBorders, csColorTextAndBorders), new ColorSetting(o.ColorPeriodClock, csColorPeriodClock),
                new ColorSetting(o.ColorPeriod, csColorPeriod), new ColorSetting(o.ColorMatchNumber, csColorMatchNumber),
                new ColorSetting(o.ColorWeight, csColorWeight), new ColorSetting(o.ColorTeam1Score, csColorTeam1Score),
                new ColorSetting(o.ColorTeam2Score, csColorTeam2Score), new ColorSetting(o.ColorTeam1Name, csColorTeam1Name),
                new ColorSetting(o.ColorTeam2Name, csColorTeam2Name), new ColorSetting(o.ColorTeam1PlayerName, csColorTeam1PlayerName),
                new ColorSetting(o.ColorTeam2PlayerName, csColorTeam2PlayerName),
                new ColorSetting(o.SelectedElementDisplayScreenColor, csSelectedElementDisplayScreenColor)
            };
            foreach (KeySetting Setting in m_oKeysSettings) m_oKeyBindings.Add(Setting.Option, Setting.Control);
            foreach (TextSetting Setting in m_oTextTabTextSettings) m_oStringBindings.Add(Setting.Option, Setting.Control);
            // The control receives the option object itself, so it reads and writes that option
            // rather than going through a binding.
            foreach (FontSetting Setting in m_oTextTabFontSettings) Setting.Control.Options = Setting.Option;
            // The third argument is a property name given as a string, so the compiler does not
            // check it against the control's type; the same holds for "Time",
            // "ClockDirectionSetting", "DigitTypeSetting" and "Value" below.
            foreach (ColorSetting Setting in m_oColorTabColorSettings) m_oOtherBindings.Add(Setting.Option, Setting.Control, "SelectedColor");
            // These four texts sit outside m_oTextTabTextSettings, so they belong to no settings
            // array.
            m_oStringBindings.Add(o.TextTeam1Player, tsTeam1Player);
            m_oStringBindings.Add(o.TextTeam2Player, tsTeam2Player);
            m_oStringBindings.Add(o.Team1.Name, tsTeamNameTeam1);
            m_oStringBindings.Add(o.Team2.Name, tsTeamNameTeam2);
            m_oPictureBindings.Add(o.PictureScoreboardLogo, psScoreboardLogo);
            m_oPictureBindings.Add(o.PictureTopLeftPicture, psPictureTopLeftPicture);
            m_oPictureBindings.Add(o.PictureTopRightPicture, psPictureTopRightPicture);
            m_oPictureBindings.Add(o.PictureBackgroundPictureDisplayScreen, psPictureBackgroundPictureDisplayScreen);
            m_oPictureBindings.Add(o.Team1.Logo, psTeamLogoTeam1);
            m_oPictureBindings.Add(o.Team2.Logo, psTeamLogoTeam2);
            m_oSoundBindings.Add(o.SoundBuzzer, ssBuzzer);
            m_oSoundBindings.Add(o.SoundEndOfPeriod, ssEndOfPeriod);
            m_oSoundBindings.Add(o.SoundEndOfTimeout, ssEndOfTimeout);
            m_oCheckboxBindings.Add(o.UseTeamScores, chkUseTeamScores);
            m_oCheckboxBindings.Add(o.VideosEnabled, chkVideosEnabled);
            m_oCheckboxBindings.Add(o.ConfirmCloseScoreboard, chkConfirmCloseScoreboard);
            m_oCheckboxBindings.Add(o.ConfirmPeriodTimeReset, chkConfirmPeriodTimeReset);
            m_oCheckboxBindings.Add(o.ShowIntroScreenAtStartup, chkShowIntroScreenAtStartup);
            m_oCheckboxBindings.Add(o.SelectedElementDisplayScreenEnabled, chkSelectedElementDisplayScreenEnabled);
            // Times and TimeSelects are parallel arrays: entry i of one is bound to entry i of the
            // other. Both hold 11 entries (nine period lengths, then two timeouts) in the same
            // order.
            TimeOption[] Times = { o.TimePeriodLength1, o.TimePeriodLength2, o.TimePeriodLength3, o.TimePeriodLength4, o.TimePeriodLength5,
                o.TimePeriodLength6, o.TimePeriodLength7, o.TimePeriodLength8, o.TimePeriodLength9, o.TimeTimeout1, o.TimeTimeout2 };
            Control[] TimeSelects = { tsPeriodLength1, tsPeriodLength2, tsPeriodLength3, tsPeriodLength4, tsPeriodLength5,
                tsPeriodLength6, tsPeriodLength7, tsPeriodLength8, tsPeriodLength9, tsTimeout1, tsTimeout2 };
            // The loop runs to Times.Length, so a TimeSelects shorter than Times would throw
            // IndexOutOfRangeException, and a reordered array would bind a time to the wrong
            // selector.
            for (int i = 0; i < Times.Length; i++) m_oOtherBindings.Add(Times[i], TimeSelects[i], "Time");
            m_oOtherBindings.Add(o.PeriodClockDirection, cdsPeriodClockDirection, "ClockDirectionSetting");
            m_oOtherBindings.Add(o.DigitType, dtsDigitType, "DigitTypeSetting");
            m_oOtherBindings.Add(o.SelectedElementDisplayScreenThickness, nsSelectedElementDisplayScreenThickness, "Value");

            // The licensed options: their handlers ask for registration once loading is over.
            m_oSelectedElementDisplayScreenEnabled = o.SelectedElementDisplayScreenEnabled;
            m_oDataOutputEnabled = o.DataOutput.DataOutputEnabled;
            m_oVideosEnabled = o.VideosEnabled;
            m_oPictureTopLeftPicture = o.PictureTopLeftPicture;
            m_oPictureTopRightPicture = o.PictureTopRightPicture;
            // These three calls run once here, so that the dependent controls match the starting
            // values before any change event arrives.
            UpdateForSelectedElementDisplayScreenEnabled();
            UpdateForVideosEnabled();
            TopLeftRightPicturesChanged();

            kdsKeyDebounce.Options = o.KeyDebounce;
            dosDataOutput.Options = o.DataOutput;
            // The video player and the score banner tabs are given ProgramName before their
            // Options.
            vpsVideoPlayer.ProgramName = m_oScoreboard.ProgramName;
            vpsVideoPlayer.Options = o.VideoPlayer;
            cdsTopDisplayContent.Options = o.TopDisplayContent;
            ldNotices.NoticeLogger = m_oScoreboard.NoticeLogger;
            ldNotices.Options = o.NoticeLogger;
            // Both score banner tabs get the same o.ScoreBanner object, so an edit made on one tab
            // changes the options that the other tab also edits.
            foreach (GALRARIX.ScoreBanner.ScoreBannerSettingsControl Tab in new GALRARIX.ScoreBanner.ScoreBannerSettingsControl[] { ctlScoreBannerDisplaySettings, ctlScoreBannerColorSettings })
            {
                Tab.ProgramName = m_oScoreboard.ProgramName;
                Tab.Options = o.ScoreBanner;
            }
            pssScreens.Scoreboard = m_oScoreboard;
            // The web remote manager goes into the same list as the followers added below.
            m_oWebRemoteSelectManager = new HttpRemoteServerSelectManager(hrssWebRemote, m_oScoreboard.WebRemoteServerManager);
            m_oOptionsSyncingFromMainScoreboard.Add(m_oWebRemoteSelectManager);
            // The upgrade button is enabled only when CanUpgradeOptionsFromPreviousVersion returns
            // true.
            btnUpgradeOptions.Enabled = m_oScoreboard.CanUpgradeOptionsFromPreviousVersion();
            // Names that New Match or the web remote set, and features that the licence notice turns
            // off, while the dialog is open reach the copy, so OK does not put the old ones back.
            ScoreboardOptions Live = m_oScoreboard.Options;
            // Each follower copies a live option into the matching option of the copy. For
            // example, if New Match sets Live.Team1.Name while the dialog is open, o.Team1.Name
            // receives the same value. Nothing flows in the other direction.
            m_oOptionsSyncingFromMainScoreboard.Add(new OptionFollower<string>(Live.TextTeam1Player, o.TextTeam1Player));
            m_oOptionsSyncingFromMainScoreboard.Add(new OptionFollower<string>(Live.TextTeam2Player, o.TextTeam2Player));
            m_oOptionsSyncingFromMainScoreboard.Add(new OptionFollower<string>(Live.Team1.Name, o.Team1.Name));
            m_oOptionsSyncingFromMainScoreboard.Add(new OptionFollower<string>(Live.Team2.Name, o.Team2.Name));
            m_oOptionsSyncingFromMainScoreboard.Add(new OptionFollower<bool>(Live.DataOutput.DataOutputEnabled, o.DataOutput.DataOutputEnabled));
            m_oOptionsSyncingFromMainScoreboard.Add(new OptionFollower<bool>(Live.VideosEnabled, o.VideosEnabled));
            m_oOptionsSyncingFromMainScoreboard.Add(new OptionFollower<string>(Live.PictureTopLeftPicture, o.PictureTopLeftPicture));
            m_oOptionsSyncingFromMainScoreboard.Add(new OptionFollower<string>(Live.PictureTopRightPicture, o.PictureTopRightPicture));
            // Cleared last, so code that checks m_Loading treats everything above as loading
            // rather than as a user's change.
            m_Loading = false;
        }

        private void btnKeysReset_Click(object sender, EventArgs e)
        {
            // Only the key options are passed, so colors, texts and the other tabs are left as
            // they are.
            ResetBindingSettings(m_oKeysSettings, "Are you sure you want to reset all keys?");
        }

        /// <summary>Says what is wrong, on the tab where it can be mended, and returns false.</summary>
        private bool CheckOptionsValid()
        {
            // A null result means no problem was found.
            string Problem = GetOptionsProblem();
            if (Problem == null) return true;
            // By this point GetOptionsProblem has already switched to the tab with the problem, so
            // the message appears over that tab.
            MessageBox.Show(this, Problem, m_oScoreboard.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            return false;
        }

        /// <summary>
        /// Data output needs a file to write to. A video queue's trigger key reaches the player
        /// only when no fixed key, scoreboard action or earlier queue has it.
        /// </summary>
        private string GetOptionsProblem()
        {
            // Trim makes a path of only spaces count as empty, so data output that is on with such
            // a path is reported.
            if (m_oOptions.DataOutput.DataOutputEnabled.Value && m_oOptions.DataOutput.FilePath.Value.Trim() == "")
            {
                tcTabs.SelectTab(tabDataOutput);
                return "Data output is on but has no file. Enter the file to send the data to, or turn data output off.";
            }
            // With videos off, trigger keys are not checked at all, so queue keys may clash while
            // videos stay off.
            if (!m_oOptions.VideosEnabled.Value) return null;
            // Used maps each key that is already taken to the words naming its user. It starts
            // with the four fixed keys, so a queue can never take Escape, F1, F2 or F11.
            Dictionary<Keys, string> Used = new Dictionary<Keys, string>
            {
                { Keys.Escape, "the Escape key's own action" }, { Keys.F1, "Help" }, { Keys.F2, "Options" }, { Keys.F11, "Full screen" }
            };
            foreach (KeySetting Setting in m_oKeysSettings)
            {
                // The indexer is used instead of Add, so two actions that share a key do not
                // throw. The label loses its trailing colons and is quoted, so a label such as
                // Buzzer: is reported as "Buzzer".
                if (Setting.Option.Value != Keys.None) Used[Setting.Option.Value] = "\"" + Setting.Control.KeyLabel.TrimEnd(':') + "\"";
            }
            // Queues are checked in list order and the first clash returns. If queues A and B both
            // use F5, A records F5 and B's check then reports that F5 is used by the video queue
            // "A".
            foreach (VideoPlayerOptionVideoQueue Queue in m_oOptions.VideoPlayer.Queues)
            {
                Keys Key = Queue.TriggerKey.Value;
                string User;
                // Queues without a key are skipped before the lookup, so any number of queues may
                // have no key.
                if (Key == Keys.None) continue;
                if (Used.TryGetValue(Key, out User))
                {
                    tcTabs.SelectTab(tabVideos);
                    return "The trigger key " + Key + " of the video queue \"" + Queue.Name.Value + "\" is already used by " + User + ". Choose another key.";
                }
                // Recording the key makes it count as taken for the queues that follow.
                Used[Key] = "the video queue \"" + Queue.Name.Value + "\"";
            }
            return null;
        }

        /// <summary>Shows the messages asked for (after an import) and the tab asked for.</summary>
        private void ShowMessages(ShowOptionsInfo TheShowOptionsInfo)
        {
            // With no info there is no tab switch and no message.
            if (TheShowOptionsInfo == null) return;
            SwitchToTab(TheShowOptionsInfo.TabToShow);
            // The import message is shown only when a program name was given; the review message
            // below depends on its own flag.
            if (!string.IsNullOrEmpty(TheShowOptionsInfo.ShowImportCompletedMessageProgramName))
            {
                MessageBox.Show(this, "The options of " + TheShowOptionsInfo.ShowImportCompletedMessageProgramName + " were imported.",
                    m_oScoreboard.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            if (TheShowOptionsInfo.ShowImportReviewMessage)
            {
                MessageBox.Show(this, "Please review the imported options on each tab: keys, colors, text and screens.",
                    m_oScoreboard.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        /// <summary>Asks Question; on Yes every option of Settings goes back to its default, and its editor follows.</summary>
        private void ResetBindingSettings(IBindingSetting[] Settings, string Question)
        {
            // Any answer other than Yes leaves every option unchanged.
            if (MessageBox.Show(this, Question, m_oScoreboard.ProgramName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes) return;
            // Only the options are reset here; the editors are not touched directly.
            foreach (IBindingSetting Setting in Settings) Setting.Option.ResetToDefault();
        }

        /// <summary>Copies each new value of a scoreboard option into the dialog's copy of it.</summary>
        private sealed class OptionFollower<T> : IDisposable
        {
            /// <summary>
            /// The source is kept so that Dispose can remove the same handler it added.
            /// </summary>
            private readonly BaseOptionValue<T> m_oSource;
            private readonly BaseOptionValue<T> m_oTarget;

            public OptionFollower(BaseOptionValue<T> Source, BaseOptionValue<T> Target)
            {
                m_oSource = Source;
                m_oTarget = Target;
                // Subscribing in the constructor means the follower works from creation on, and
                // the source's event keeps a reference to it until Dispose.
                m_oSource.ValueChanged += Source_ValueChanged;
            }

            private void Source_ValueChanged(BaseOptionValue<T> sender, T NewValue)
            {
                // Every new value is written without comparing it to the target's current value,
                // so a later live change overwrites an edit made in the dialog.
                m_oTarget.Value = NewValue;
            }

            public void Dispose()
            {
                // After this, live changes no longer reach the copy. It must be called on the same
                // instance that subscribed.
                m_oSource.ValueChanged -= Source_ValueChanged;
            }
        }
    }
}
