/*
 * Tests the options dialog end to end on a started scoreboard. Each test opens the dialog through
 * the scoreboard, edits its controls and presses Apply, Ok, Cancel or a tab's button, then checks
 * the scoreboard's options, its screens and the dialog texts that were shown. Answers to questions
 * are queued on Scoreboard.Dialogs.Answers before the action that asks, and the shown texts are
 * read back from Dialogs.Seen. Tests that need a restart start a second scoreboard under the first
 * one's ProgramName, so it reads back what the first saved. The v2 upgrade test writes registry
 * values first and deletes its key in a finally block.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.LED;
using GALRARIX.Options;
using GALRARIX.Timing;
using Microsoft.Win32;
using Wrestling_Scoreboard_Standard;
using Xunit;

namespace WrestlingScoreboardStandard.Tests
{
    public class OptionsDialogTests
    {
        /// <summary>
        /// Asks the scoreboard to show its options dialog with no owner, then pumps messages for
        /// 100 ms so the form is created and listed in Application.OpenForms. Single fails unless
        /// exactly one options form is open, so a dialog left open by an earlier Open makes the
        /// next one fail.
        /// </summary>
        private static frmOptions Open(TestScoreboard Scoreboard)
        {
            Scoreboard.ShowOptions(null);
            Pump.For(100);
            return Application.OpenForms.OfType<frmOptions>().Single();
        }

        /// <summary>Clicks a button of a tab, which must be shown to take the click.</summary>
        private static void Click(frmOptions Options, Button TheButton)
        {
            // The cast requires the button to sit directly on a TabPage; selecting that page makes
            // the button shown before PerformClick.
            Options.tcTabs.SelectedTab = (TabPage)TheButton.Parent;
            TheButton.PerformClick();
        }

        [Fact]
        public void ApplyReachesTheScreensOkKeepsTheOptionsAcrossARestart()
        {
            TestScoreboard Scoreboard = TestScoreboard.Start();
            frmOptions Options = Open(Scoreboard);
            Options.csColorBackground.SelectedColor = Color.Navy;
            Options.tsTextPeriod.Text = "Round";
            Options.ksPeriodClockStart.KeyCode = Keys.G;
            Options.dtsDigitType.DigitTypeSetting = LEDTypeEnum.SegmentsThicker;
            Options.tsPeriodLength1.Time = TimeSpan.FromMinutes(3);
            // Apply saves without closing the dialog, so the landscape screen can be checked while
            // the dialog stays open.
            Options.btnApply.PerformClick();

            frmDisplayScreenLandscape Display = Scoreboard.Screen<frmDisplayScreenLandscape>();
            Assert.Equal(Color.Navy, Display.BackColor);
            // The renamed caption may sit in any nested control of the screen, so the texts of all
            // its controls are searched.
            Assert.Contains("Round", DialogAnswerer.AllControls(Display).Select(Control => Control.Text));
            Options.btnOk.PerformClick();
            Assert.True(Options.IsDisposed);
            // The first scoreboard is closed and its answerer disposed before the second one
            // starts under the same ProgramName. The second one can only see the edits through
            // what Ok stored.
            Scoreboard.Close(true);
            Scoreboard.Dialogs.Dispose();

            using (TestScoreboard Again = TestScoreboard.Start(Scoreboard.ProgramName))
            {
                // Colours are compared by ToArgb because Color.Equals also compares whether a
                // colour is named, and a colour read back is not Color.Navy by name.
                Assert.Equal(Color.Navy.ToArgb(), Again.Options.ColorBackground.Value.ToArgb());
                Assert.Equal("Round", Again.Options.TextPeriod.Value);
                Assert.Equal(Keys.G, Again.Options.KeyPeriodClockStart.Value);
                Assert.Equal(LEDTypeEnum.SegmentsThicker, Again.Options.DigitType.Value);
                Assert.Equal(TimeSpan.FromMinutes(3), Again.Options.TimePeriodLength1.Value);
            }
        }

        [Fact]
        public void CancelLeavesTheOptionsAndNamesSetMeanwhileSurviveOk()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                frmOptions Options = Open(Scoreboard);
                Options.tsTextPeriod.Text = "Round";
                Options.btnCancel.PerformClick();
                // Cancel discards the edit, so the default Period text is still in place.
                Assert.Equal("Period", Scoreboard.Options.TextPeriod.Value);

                Options = Open(Scoreboard);
                // The name is set on the scoreboard's own options while the dialog is open; Ok
                // must not write the dialog's older copy of it back over "Smith".
                Scoreboard.Options.TextTeam1Player.Value = "Smith";
                Options.btnOk.PerformClick();
                Assert.Equal("Smith", Scoreboard.Options.TextTeam1Player.Value);
            }
        }

        [Fact]
        public void FeaturesTurnedOffInPurchaseInformationShowOffAndStayOffAfterOk()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            using (Timer Ticker = new Timer { Interval = 50 })
            {
                // Data output needs a file path, so a temp file is made for it; videos and the web
                // remote on a free port are switched on as well.
                Scoreboard.Options.DataOutput.FilePath.Value = System.IO.Path.GetTempFileName();
                Scoreboard.Options.DataOutput.DataOutputEnabled.Value = true;
                Scoreboard.Options.VideosEnabled.Value = true;
                ServiceTests.UseWebRemote(Scoreboard, ServiceTests.FreePort(), true);
                frmOptions Options = Open(Scoreboard);
                // The user ticks every feature in the notice, then closes it.
                Ticker.Tick += (sender, e) =>
                {
                    // The notice is answered from a timer because the click on Registration does
                    // not return while the notice is open; the handler waits for the visible
                    // window whose title ends with Registration.
                    Form Notice = Application.OpenForms.Cast<Form>().FirstOrDefault(Window => Window.Text.EndsWith("Registration") && Window.Visible);
                    if (Notice == null) return;
                    // Stopped before the notice is handled so the handler cannot run again while
                    // the notice is closing.
                    Ticker.Stop();
                    CheckedListBox Features = DialogAnswerer.AllControls(Notice).OfType<CheckedListBox>().Single();
                    for (int i = 0; i < Features.Items.Count; i++) Features.SetItemChecked(i, true);
                    DialogAnswerer.AllControls(Notice).OfType<Button>().Single(Button => Button.Text == "Close").PerformClick();
                };
                Ticker.Start();
                Options.btnRegistration.PerformClick();
                // After the notice, videos, the web remote and the first screen (the control
                // screen) all show unticked in the dialog.
                Assert.False(Options.chkVideosEnabled.Checked);
                Assert.False(Options.hrssWebRemote.Controls.OfType<CheckBox>().Single().Checked);
                Assert.False(Options.pssScreens.Controls.OfType<CheckedListBox>().Single().GetItemChecked(0));

                Options.btnOk.PerformClick();
                // Ok carries the switched-off features into the scoreboard's options.
                Assert.False(Scoreboard.Options.DataOutput.DataOutputEnabled.Value);
                Assert.False(Scoreboard.Options.VideosEnabled.Value);
            }
        }

        [Fact]
        public void EachResetAsksAndOnlyYesPutsItsTabBackToTheDefaults()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                frmOptions Options = Open(Scoreboard);
                Options.ksTeam1PlayerScorePlus1.KeyCode = Keys.W;
                Options.tsTextWeight.Text = "Class";
                Options.csColorPeriod.SelectedColor = Color.Blue;
                Options.fsFontTeam1.Options.Value = new Font(FontFamily.GenericMonospace, 10f);

                // A No answer leaves the colours tab as it was, so Blue survives.
                Scoreboard.Dialogs.Answers.Enqueue("No");
                Click(Options, Options.btnColorsReset);
                Assert.Equal(Color.Blue, Options.csColorPeriod.SelectedColor);

                // Four resets answered Yes plus the earlier No make the five "Are you sure"
                // questions counted below.
                foreach (Button Reset in new[] { Options.btnKeysReset, Options.btnTextReset, Options.btnColorsReset, Options.btnFontReset })
                {
                    Scoreboard.Dialogs.Answers.Enqueue("Yes");
                    Click(Options, Reset);
                }
                // Q and W are the defaults the keys tab returns to for the two sides, so only the
                // team 1 key changes back.
                Assert.Equal(Keys.Q, Options.ksTeam1PlayerScorePlus1.KeyCode);
                Assert.Equal(Keys.W, Options.ksTeam2PlayerScorePlus1.KeyCode);
                Assert.Equal("Weight", Options.tsTextWeight.Text);
                Assert.Equal(Color.Yellow, Options.csColorPeriod.SelectedColor);
                // Assert.Same checks that the font reset puts back the default Font object itself,
                // not an equal copy.
                Assert.Same(Options.Options.FontTeam1Name.DefaultValue, Options.fsFontTeam1.Options.Value);
                Assert.Equal(5, Scoreboard.Dialogs.Seen.Count(Text => Text.Contains("Are you sure")));
                Options.btnCancel.PerformClick();
            }
        }

        [Fact]
        public void SwitchingTheControlScreenBackOnAsksForItsLicenceAndNoKeepsItOff()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                frmOptions Options = Open(Scoreboard);
                CheckedListBox Screens = Options.pssScreens.Controls.OfType<CheckedListBox>().Single();
                // Unticking the first screen removes the control screen at once, without Apply.
                Screens.SetItemChecked(0, false);
                Assert.Empty(Scoreboard.Screens.OfType<frmControlScreen>());

                // Ticking it again asks for its licence; with no queued answer it stays unticked
                // and a not-registered message is recorded.
                Screens.SetItemChecked(0, true);
                Assert.False(Screens.GetItemChecked(0));
                Assert.Contains(Scoreboard.Dialogs.Seen, Text => Text.Contains("Control Screen is not registered"));

                // Cancel restores the screen list, so exactly one control screen is back.
                Options.btnCancel.PerformClick();
                Assert.Single(Scoreboard.Screens.OfType<frmControlScreen>());
            }
        }

        [Fact]
        public void OptionsThatCannotWorkAreRefusedWithTheReason()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                frmOptions Options = Open(Scoreboard);
                // The queued Yes answers the question asked when videos are ticked.
                Scoreboard.Dialogs.Answers.Enqueue("Yes");
                Options.chkVideosEnabled.Checked = true;
                VideoPlayerOptionVideoQueue Queue = new VideoPlayerOptionVideoQueue();
                Queue.Name.Value = "Intro";
                // S is already the key that starts the period time, so Apply refuses to turn
                // videos on and names the clash.
                Queue.TriggerKey.Value = Keys.S;
                Options.Options.VideoPlayer.Queues.Add(Queue);
                Options.btnApply.PerformClick();
                Assert.False(Scoreboard.Options.VideosEnabled.Value);
                Assert.Contains(Scoreboard.Dialogs.Seen, Text => Text.Contains("trigger key S of the video queue \"Intro\" is already used by \"Start period time\""));

                // F8 is free, so the same Apply now turns videos on.
                Queue.TriggerKey.Value = Keys.F8;
                Options.btnApply.PerformClick();
                Assert.True(Scoreboard.Options.VideosEnabled.Value);

                Scoreboard.Dialogs.Answers.Enqueue("Yes");
                // Data output is switched on with no file path; Ok is refused, the dialog stays
                // open and the reason is shown.
                Options.Options.DataOutput.DataOutputEnabled.Value = true;
                Options.btnOk.PerformClick();
                Assert.False(Options.IsDisposed);
                Assert.Contains(Scoreboard.Dialogs.Seen, Text => Text.Contains("Data output is on but has no file"));
                Options.btnCancel.PerformClick();
            }
        }

        [Fact]
        public void FirstRunUpgradesTheStoredV2OptionsOfEachKindOntoTheScreens()
        {
            // The key under HKEY_CURRENT_USER where the v2 values are written for this test and
            // deleted afterwards.
            const string V2Key = @"Software\VB and VBA Program Settings\Wrestling Scoreboard Standard";
            OptionStore V2 = new OptionStore();
            V2.KeyAdd("StartStopClock", Keys.K);
            V2.ColorAdd("FormBackground", Color.Maroon);
            V2.TextAdd("Period", "Bout");
            // The thickness is stored as the text 2.6 and is expected to arrive as 3.
            V2.TextAdd("SelectedThicknes", "2.6");
            V2.TextAdd("ShowControlScreen", "1");
            V2.TimeAdd("PeriodLength1", TimeSpan.FromMinutes(4));
            V2.PictureAdd("ScoreboardPicture", "/tmp/logo.png");
            V2.ClockDirectionAdd("PeriodDirection", TimeKeeper.CountDirectionEnum.Up);
            V2.DigitTypeAdd("DigitType", LEDTypeEnum.SegmentsThicker);
            V2.SaveToRegistry("Wrestling Scoreboard Standard");
            try
            {
                // The program name is null, and the callback queues Yes before startup because the
                // import question is asked while the scoreboard starts.
                using (TestScoreboard Scoreboard = TestScoreboard.Start(null, Before => Before.Dialogs.Answers.Enqueue("Yes")))
                {
                    ScoreboardOptions Upgraded = Scoreboard.Options;
                    Assert.Equal(Keys.K, Upgraded.KeyPeriodClockStart.Value);
                    // Only the start key had a v2 value, so the stop key comes through as None.
                    Assert.Equal(Keys.None, Upgraded.KeyPeriodClockStop.Value);
                    Assert.Equal("Bout", Upgraded.TextPeriod.Value);
                    Assert.True(Upgraded.SelectedElementDisplayScreenEnabled.Value);
                    Assert.Equal(3, Upgraded.SelectedElementDisplayScreenThickness.Value);
                    Assert.Equal(TimeSpan.FromMinutes(4), Upgraded.TimePeriodLength1.Value);
                    Assert.Equal("/tmp/logo.png", Upgraded.PictureScoreboardLogo.Value);
                    Assert.Equal(TimeKeeper.CountDirectionEnum.Up, Upgraded.PeriodClockDirection.Value);
                    Assert.Equal(LEDTypeEnum.SegmentsThicker, Upgraded.DigitType.Value);
                    // The imported background must also reach the landscape screen, compared by
                    // ARGB value.
                    Assert.Equal(Color.Maroon.ToArgb(), Scoreboard.Screen<frmDisplayScreenLandscape>().BackColor.ToArgb());
                    Assert.Contains(Scoreboard.Dialogs.Seen, Text => Text.Contains("Wrestling Scoreboard Standard v2 were imported"));
                    Assert.Contains(Scoreboard.Dialogs.Seen, Text => Text.Contains("review the imported options"));

                    // The dialog's button imports them again into the dialog's copy.
                    frmOptions Options = Application.OpenForms.OfType<frmOptions>().Single();
                    Options.tsTextPeriod.Text = "Round";
                    Scoreboard.Dialogs.Answers.Enqueue("Yes");
                    Options.btnUpgradeOptions.PerformClick();
                    // The upgrade button overwrites the dialog's edited Round with the stored
                    // Bout.
                    Assert.Equal("Bout", Options.tsTextPeriod.Text);
                    Options.btnCancel.PerformClick();
                }
            }
            finally
            {
                // throwOnMissingSubKey is false, so cleanup does not throw when the key is
                // missing.
                Registry.CurrentUser.DeleteSubKeyTree(V2Key, false);
            }
        }
    }
}
