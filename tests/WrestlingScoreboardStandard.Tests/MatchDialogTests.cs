/*
 * Opens the new match and correction dialogs from the control screen of a started TestScoreboard
 * and checks which values they write back, then exports a team to a file and imports it into the
 * other team. The dialogs are modal, so each test first arms WhenShown with the action to take and
 * then clicks the button that opens the dialog. A timer finds the visible form inside the modal
 * loop and runs the action, whose Set, Ok or Cancel click ends the dialog, and the opening click
 * then returns to the test. File dialogs are answered the same way by typing a path and pressing
 * Save or Open.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Wrestling_Scoreboard_Standard;
using Xunit;

namespace WrestlingScoreboardStandard.Tests
{
    /// <summary>The new match and correction dialogs, opened from the control screen, and team export/import.</summary>
    public class MatchDialogTests
    {
        /// <summary>Runs Act on the first shown T (not a screen) from a timer, so that it also runs inside a modal T's own loop.</summary>
        private static void WhenShown<T>(Action<T> Act) where T : Form
        {
            // The timer ticks on the UI thread, so it also fires inside a modal dialog's own
            // message loop, and is disposed on the first tick that finds a form, so Act runs once.
            Timer Poll = new Timer { Interval = 50 };
            Poll.Tick += (sender, e) =>
            {
                // Scoreboard screens are skipped, so with T as Form only a dialog is matched.
                T Shown = Application.OpenForms.OfType<T>().FirstOrDefault(Form => Form.Visible && !(Form is GALRARIX.Scoreboard.BaseScoreboardForm));
                if (Shown == null)
                    return;
                Poll.Dispose();
                Act(Shown);
            };
            Poll.Start();
        }

        /// <summary>
        /// Sets non-zero scores, period 2 and 50 s on the clock, so a test can see which of them a
        /// dialog resets or keeps.
        /// </summary>
        private static void SetScores(TestScoreboard Scoreboard)
        {
            Scoreboard.Team1PlayerScoreController.SetValue(3);
            Scoreboard.Team2PlayerScoreController.SetValue(4);
            Scoreboard.Team1TeamScoreController.SetValue(5);
            Scoreboard.PeriodController.SetValue(2);
            Scoreboard.PeriodTimeController.SetTime(TimeSpan.FromSeconds(50));
        }

        private static void NewMatch(TestScoreboard Scoreboard, Action<frmNewMatch> Act)
        {
            // WhenShown must be armed before the click, because the click does not return while
            // the modal dialog is open.
            WhenShown(Act);
            Scoreboard.Screen<frmControlScreen>().btnNewMatch.PerformClick();
        }

        private static void Correction(TestScoreboard Scoreboard, Action<frmCorrection> Act)
        {
            WhenShown(Act);
            Scoreboard.Screen<frmControlScreen>().btnCorrection.PerformClick();
        }

        [Fact]
        public void NewMatchSetsTheEnteredValuesAndResetsScoresAndClock()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                // The clock text before any change, expected back once the new match resets the
                // clock.
                string StartTime = Scoreboard.PeriodTimeFormatted.Data, Shown = null;
                SetScores(Scoreboard);
                NewMatch(Scoreboard, Dialog =>
                {
                    // Records what the dialog shows on opening: an empty match number and the
                    // default names Home Contender and Home Team.
                    Shown = Dialog.nsMatchNumber.ValueString + "|" + Dialog.txtLeftPlayerName.Text + "|" + Dialog.tsTeamNameTeam1.Text;
                    Dialog.nsMatchNumber.Value = 12;
                    Dialog.nsWeight.Value = 145;
                    Dialog.txtLeftPlayerName.Text = "John Smith";
                    Dialog.txtRightPlayerName.Text = "Pete Jones";
                    Dialog.tsTeamNameTeam1.Text = "Eagles";
                    Dialog.btnSet.PerformClick();
                });

                Assert.Equal("|Home Contender|Home Team", Shown);
                Assert.Equal("12", Scoreboard.MatchNumberFormatted.Data);
                Assert.Equal("145", Scoreboard.WeightFormatted.Data);
                // The left name is expected on the control screen's score label, and the right
                // name in the options.
                Assert.Equal("John Smith", Scoreboard.Screen<frmControlScreen>().lblLeftPlayerScore.Text);
                Assert.Equal("Pete Jones", Scoreboard.Options.TextTeam2Player.Value);
                Assert.Equal("Eagles", Scoreboard.Options.Team1.Name.Value);
                // Player score and period are reset to 0 and 1, while the team score 5 is kept
                // with the reset-teams box not checked.
                Assert.Equal("0", Scoreboard.Team1PlayerScoreFormatted.Data);
                Assert.Equal("1", Scoreboard.PeriodFormatted.Data);
                Assert.Equal(StartTime, Scoreboard.PeriodTimeFormatted.Data);
                Assert.Equal("5", Scoreboard.Team1TeamScoreFormatted.Data);
            }
        }

        [Fact]
        public void NewMatchCancelChangesNothingAndAClearedNumberStaysEmpty()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                SetScores(Scoreboard);
                // The match number 7 set here is expected to survive the cancelled dialog, along
                // with the names and scores.
                Scoreboard.MatchNumberController.SetValue(7);
                NewMatch(Scoreboard, Dialog =>
                {
                    Dialog.txtLeftPlayerName.Text = "Nobody";
                    Dialog.tsTeamNameTeam1.Text = "Nobody";
                    Dialog.nsMatchNumber.IsEmpty = true;
                    // Cancel is expected to write none of the edits, the cleared match number
                    // included.
                    Dialog.btnCancel.PerformClick();
                });
                Assert.Equal("7", Scoreboard.MatchNumberFormatted.Data);
                Assert.Equal("Home Contender", Scoreboard.Options.TextTeam1Player.Value);
                Assert.Equal("Home Team", Scoreboard.Options.Team1.Name.Value);
                Assert.Equal("3", Scoreboard.Team1PlayerScoreFormatted.Data);

                // Cleared match number and the reset of the team scores.
                NewMatch(Scoreboard, Dialog =>
                {
                    // An emptied match number box empties the match number on Set, and the checked
                    // reset box sets the team score to 0.
                    Dialog.nsMatchNumber.IsEmpty = true;
                    Dialog.chkResetTeams.Checked = true;
                    Dialog.btnSet.PerformClick();
                });
                Assert.True(Scoreboard.MatchNumberController.IsEmpty);
                Assert.Equal("", Scoreboard.MatchNumberFormatted.Data);
                Assert.Equal("0", Scoreboard.Team1TeamScoreFormatted.Data);
            }
        }

        [Fact]
        public void CorrectionWritesTheChangedValuesOnOkOnly()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                SetScores(Scoreboard);
                string Time = Scoreboard.PeriodTimeFormatted.Data, Shown = null;
                Correction(Scoreboard, Dialog =>
                {
                    // The correction dialog opens with the current values: empty match number,
                    // left score 3 and period 2.
                    Shown = Dialog.nsMatchNumber.ValueString + "|" + Dialog.nsLeftPlayerScore.ValueString + "|" + Dialog.nsPeriod.ValueString;
                    Dialog.nsLeftPlayerScore.Value = 7;
                    Dialog.nsPeriod.Value = 3;
                    // A change made elsewhere while the dialog is open is kept: only edited boxes are written.
                    Scoreboard.Team2PlayerScoreController.SetValue(6);
                    Dialog.btnOk.PerformClick();
                });
                // Only the edited boxes are written: left score 7 and period 3, while the change
                // to 6 made during the dialog stays.
                Assert.Equal("|3|2", Shown);
                Assert.Equal("7", Scoreboard.Team1PlayerScoreFormatted.Data);
                Assert.Equal("3", Scoreboard.PeriodFormatted.Data);
                Assert.Equal("6", Scoreboard.Team2PlayerScoreFormatted.Data);
                // Untouched boxes are not written: the match number stays empty and the clock text
                // is unchanged.
                Assert.Equal("", Scoreboard.MatchNumberFormatted.Data);
                Assert.Equal(Time, Scoreboard.PeriodTimeFormatted.Data);

                Correction(Scoreboard, Dialog =>
                {
                    Dialog.nsLeftPlayerScore.Value = 9;
                    Dialog.nsWeight.Value = 120;
                    Dialog.btnCancel.PerformClick();
                });
                // Cancel keeps the left score at 7 and the weight empty.
                Assert.Equal("7", Scoreboard.Team1PlayerScoreFormatted.Data);
                Assert.Equal("", Scoreboard.WeightFormatted.Data);
            }
        }

        /// <summary>Types FileName into the file dialog Mono shows and presses its Save/Open button.</summary>
        private static void AnswerFileDialog(string FileName)
        {
            WhenShown<Form>(Dialog =>
            {
                Control[] All = DialogAnswerer.AllControls(Dialog).ToArray();
                // The file name goes into the first drop-down combo box.
                All.OfType<ComboBox>().First(Box => Box.DropDownStyle == ComboBoxStyle.DropDown).Text = FileName;
                // The button is matched with its ampersand removed, so a Save or Open label with
                // an access-key marker still matches.
                All.OfType<Button>().First(Button => Button.Text.Replace("&", "") == "Save" || Button.Text.Replace("&", "") == "Open").PerformClick();
            });
        }

        [Fact]
        public void ExportedTeamImportsWithItsLogoKeptWhileUsed()
        {
            // A unique temporary folder holds the logo and the team file, and is deleted at the
            // end.
            string Folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Folder);
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                File.WriteAllBytes(Path.Combine(Folder, "logo.png"), new byte[] { 1, 2, 3 });
                Scoreboard.Options.Team1.Name.Value = "Eagles";
                Scoreboard.Options.Team1.Logo.Value = Path.Combine(Folder, "logo.png");
                AnswerFileDialog(Path.Combine(Folder, "eagles.team"));
                // ExportTeam asks for the file name through the dialog answered just above.
                UIHelper.ExportTeam(Scoreboard.Options.Team1, Scoreboard);

                bool Completed = false;
                AnswerFileDialog(Path.Combine(Folder, "eagles.team"));
                // Import is expected to copy the logo into the program data folder, record it
                // among the imported files and call the completion action.
                UIHelper.ImportTeam(Scoreboard.Options.Team2, Scoreboard, () => Completed = true);
                string Logo = Scoreboard.Options.Team2.Logo.Value;
                Assert.True(Completed);
                Assert.Equal("Eagles", Scoreboard.Options.Team2.Name.Value);
                Assert.Equal(Scoreboard.ProgramDataFolder, Path.GetDirectoryName(Logo));
                Assert.Equal(new byte[] { 1, 2, 3 }, File.ReadAllBytes(Logo));
                Assert.Contains(Scoreboard.InteractiveOptions.ImportedFiles, File => File.Value == Logo);

                // DeleteUnusedImportedFiles is non-public, so it is called through reflection.
                MethodInfo DeleteUnused = typeof(Wrestling_Scoreboard_Standard.WrestlingScoreboardStandard).GetMethod("DeleteUnusedImportedFiles", BindingFlags.NonPublic | BindingFlags.Instance);
                DeleteUnused.Invoke(Scoreboard, null);
                // While Team2 still uses the logo the file is kept; once the logo option is
                // cleared, the next call deletes the file and its record.
                Assert.True(File.Exists(Logo));
                Scoreboard.Options.Team2.Logo.Value = "";
                DeleteUnused.Invoke(Scoreboard, null);
                Assert.False(File.Exists(Logo));
                Assert.Empty(Scoreboard.InteractiveOptions.ImportedFiles);
            }
            Directory.Delete(Folder, true);
        }

        [Fact]
        public void ImportOfAFileThatIsNoTeamSaysSoAndChangesNothing()
        {
            string BadFile = Path.GetTempFileName();
            File.WriteAllText(BadFile, "not a team");
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                bool Completed = false;
                AnswerFileDialog(BadFile);
                // A file that is no team is expected to leave Team1 unchanged, skip the completion
                // action and show a message saying it could not be imported.
                UIHelper.ImportTeam(Scoreboard.Options.Team1, Scoreboard, () => Completed = true);
                Assert.False(Completed);
                Assert.Equal("Home Team", Scoreboard.Options.Team1.Name.Value);
                Assert.Contains(Scoreboard.Dialogs.Seen, Text => Text.Contains("could not be imported"));
            }
            File.Delete(BadFile);
        }
    }
}
