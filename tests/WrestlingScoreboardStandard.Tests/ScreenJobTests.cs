/*
 * Drives the control screen and the display screens the way a user does and checks what both show.
 * The Drive helpers click buttons, type digits into LEDs, and raise key and mouse events by
 * invoking Control's protected On... methods through reflection. They also read private fields,
 * such as the scoreboard's sound players, the same way. Layout finds the single
 * ScoreboardScreenControlBase nested in a screen, and the display assertions read their LEDs and
 * labels from it. Timed tests pump messages until the clock or a sound has changed, and questions
 * take their answers from the scoreboard's queue.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Media;
using System.Reflection;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.LED;
using GALRARIX.NetworkScoreboard;
using Wrestling_Scoreboard_Standard;
using Xunit;

namespace WrestlingScoreboardStandard.Tests
{
    /// <summary>The control screen's and display screens' jobs, driven through their buttons, keys and LEDs.</summary>
    public class ScreenJobTests
    {
        [Fact]
        public void ClosingAScreenAsksThenClosesTheScoreboardAndTheNextStartComesBack()
        {
            using (TestScoreboard First = TestScoreboard.Start())
            {
                // A point is scored first so the second start can show that the score was kept.
                First.Screen<frmControlScreen>().btnLeftPlayerScorePlus1.PerformClick();
                // Closing a display screen asks whether to close the scoreboard; with no queued
                // answer this is recorded as No, and both screens remain.
                First.Screen<frmDisplayScreenLandscape>().Close();
                Assert.Equal(2, First.Screens.Count());
                Assert.Contains(First.Dialogs.Seen, Text => Text.Contains("close the scoreboard") && Text.EndsWith("No"));
                First.Dialogs.Answers.Enqueue("Yes");
                // Answered Yes, closing the control screen closes every screen.
                First.Screen<frmControlScreen>().Close();
                Pump.Until(() => !First.Screens.Any());
                First.Dialogs.Dispose();
                // Started again under the same ProgramName, the control screen shows the score of
                // 1 from the first run.
                using (TestScoreboard Second = TestScoreboard.Start(First.ProgramName))
                    Assert.Equal("1", Second.Screen<frmControlScreen>().lednLeftPlayerScore.Text);
            }
        }

        [Fact]
        public void PeriodClockStartsStopsAndIsSetByTyping()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                // Digits 1, 3, 0 read as 1:30, the last two being seconds; a single 5 elsewhere
                // reads as 5 s and shows as 5.0.
                Drive.Type(C.ledtMainClock, "130");
                Assert.Equal("1:30", Drive.Landscape(S).ledtMainClock.Text);
                C.btnMainClockStart.PerformClick();
                Assert.Equal("Running", C.lblMainClockRunningState.Text);
                // After 1.1 s of running, the clock is below 1:30, so it reads 1:2x.
                Pump.For(1100);
                C.btnMainClockStop.PerformClick();
                Assert.False(S.PeriodTime.Running);
                Assert.StartsWith("1:2", C.ledtMainClock.Text);
            }
        }

        [Fact]
        public void ResetAsksFirstWhenTheOptionSaysSo()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                Drive.Type(C.ledtMainClock, "5");
                C.btnMainClockReset.PerformClick();
                // With the option off, Reset puts the 2:00 length back without asking.
                Assert.Equal("2:00", C.ledtMainClock.Text);
                S.Options.ConfirmPeriodTimeReset.Value = true;
                S.PeriodTimeController.SetTime(TimeSpan.FromSeconds(5));
                // With the option on and no queued answer, the reset is declined and 5.0 stays.
                // The Yes queued next lets the second reset through, making two questions in all.
                C.btnMainClockReset.PerformClick();
                Assert.Equal("5.0", C.ledtMainClock.Text);
                S.Dialogs.Answers.Enqueue("Yes");
                C.btnMainClockReset.PerformClick();
                Assert.Equal("2:00", C.ledtMainClock.Text);
                Assert.Equal(2, S.Dialogs.Seen.Count(Text => Text.Contains("Reset the period time?")));
            }
        }

        [Fact]
        public void PeriodClockCountsDownToZeroAndSoundsTheEndOfThePeriod()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                // A one-second period runs down to 0.0, stops by itself and disables Start.
                Drive.Type(C.ledtMainClock, "1");
                C.btnMainClockStart.PerformClick();
                Pump.Until(() => !S.PeriodTime.Running);
                Assert.Equal("0.0", C.ledtMainClock.Text);
                Assert.False(C.btnMainClockStart.Enabled);
                // Played reports whether the end-of-period player has loaded its wave.
                Pump.Until(() => Drive.Played(S, "m_oSoundEndOfPeriod"));
            }
        }

        [Fact]
        public void PeriodClockCountsUpToThePeriodLengthWhenTheOptionSaysSo()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                // Counting up, Reset starts the clock at 0:00, and it stops at the 1 s length,
                // showing 0:01; SaveAndApplyOptions is needed for the new options to take effect.
                S.Options.PeriodClockDirection.Value = GALRARIX.Timing.TimeKeeper.CountDirectionEnum.Up;
                S.Options.TimePeriodLength1.Value = TimeSpan.FromSeconds(1);
                S.SaveAndApplyOptions();
                C.btnMainClockReset.PerformClick();
                Assert.Equal("0:00", C.ledtMainClock.Text);
                C.btnMainClockStart.PerformClick();
                Pump.Until(() => !S.PeriodTime.Running);
                Assert.Equal("0:01", Drive.Landscape(S).ledtMainClock.Text);
            }
        }

        [Fact]
        public void ScoreButtonsCountForBothSidesWithinTheirRanges()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                // Left player 3+2+1-1 = 5 and right player 3+2+1-1-1 = 4. Left team 1+1-1 = 1.
                // Right team stays at 0 on -1, then +1 makes 1, so the lower limit holds.
                Drive.Click(C.btnLeftPlayerScorePlus3, C.btnLeftPlayerScorePlus2, C.btnLeftPlayerScorePlus1, C.btnLeftPlayerScoreMinus1,
                    C.btnRightPlayerScorePlus3, C.btnRightPlayerScorePlus2, C.btnRightPlayerScorePlus1, C.btnRightPlayerScoreMinus1, C.btnRightPlayerScoreMinus1,
                    C.btnLeftTeamScorePlus1, C.btnLeftTeamScorePlus1, C.btnLeftTeamScoreMinus1, C.btnRightTeamScoreMinus1, C.btnRightTeamScorePlus1);
                DisplayScreenLandscapeWithTeamScores D = Drive.Landscape(S);
                Assert.Equal(new[] { "5", "4", "1", "1" }, new[] { D.lednLeftPlayerScore, D.lednRightPlayerScore, D.lednLeftTeamScore, D.lednRightTeamScore }.Select(LED => LED.Text));
            }
        }

        [Fact]
        public void PeriodButtonsChangeThePeriodAndResetTheClockAfterAsking()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                S.Options.ConfirmPeriodTimeReset.Value = true;
                // 90 s is the period 1 length that the reset after a period change loads, shown as
                // 1:30.
                S.Options.TimePeriodLength1.Value = TimeSpan.FromSeconds(90);
                Drive.Type(C.ledtMainClock, "5");
                // Period up with no queued answer keeps the typed 5 s; the recorded question ends
                // in No.
                C.btnPeriodPlus1.PerformClick();
                Assert.Equal("2", Drive.Landscape(S).lednPeriod.Text);
                Assert.Equal("5.0", C.ledtMainClock.Text);
                S.Dialogs.Answers.Enqueue("Yes");
                // Answering Yes resets the clock to period 1's length.
                C.btnPeriodMinus1.PerformClick();
                Assert.Equal("1", C.lednPeriod.Text);
                Assert.Equal("1:30", C.ledtMainClock.Text);
                Assert.Contains(S.Dialogs.Seen, Text => Text.Contains("The period changed") && Text.EndsWith("No"));
            }
        }

        [Fact]
        public void MatchNumberAndWeightAreTypedAndCleared()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                Drive.Type(C.lednMatchNumber, "125");
                Drive.Type(C.lednWeight, "152");
                DisplayScreenLandscapeWithTeamScores D = Drive.Landscape(S);
                Assert.Equal("125", D.lednMatchNumber.Text);
                Assert.Equal("152", D.lednWeight.Text);
                // Delete on the weight LED clears it to empty on the display and in the
                // scoreboard's data.
                Drive.Raise(C.lednWeight, "OnKeyDown", new KeyEventArgs(Keys.Delete));
                Assert.Equal("", D.lednWeight.Text);
                Assert.Equal("", S.WeightFormatted.Data);
            }
        }

        [Fact]
        public void TimeoutsTakeOverTheMainClockAndEndByThemselves()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                S.Options.TimeTimeout1.Value = TimeSpan.FromSeconds(1);
                // Starting the clock and then a timeout stops the period clock and hands the main
                // clock to the timeout, and the button turns into Cancel Timeout.
                Drive.Click(C.btnMainClockStart, C.btnTimeout1);
                Assert.False(S.PeriodTime.Running);
                Assert.Equal(new[] { "Timeout", "Cancel Timeout" }, new[] { C.lblMainClockSource.Text, C.btnTimeout1.Text });
                // The 1 s timeout ends by itself, gives back the game clock and then plays the
                // end-of-timeout sound.
                Pump.Until(() => C.lblMainClockSource.Text == "Game Clock");
                Pump.Until(() => Drive.Played(S, "m_oSoundEndOfTimeout"));
                // A second click on timeout 2 cancels it at once.
                C.btnTimeout2.PerformClick();
                Assert.Equal("Cancel Timeout", C.btnTimeout2.Text);
                C.btnTimeout2.PerformClick();
                Assert.Equal("Game Clock", C.lblMainClockSource.Text);
            }
        }

        [Fact]
        public void TimeOfDayAndBackOnTheMainClock()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                C.btnMainClockToggleTimeOfDay.PerformClick();
                Assert.Equal("Time of Day", C.lblMainClockSource.Text);
                // Either of two minutes is accepted because the minute may turn over between
                // drawing the screen and reading DateTime.Now.
                Assert.Contains(Drive.Landscape(S).ledtMainClock.Text, new[] { DateTime.Now.AddMinutes(-1).ToString("h:mm"), DateTime.Now.ToString("h:mm") });
                Assert.False(C.btnMainClockStart.Enabled);
                C.btnMainClockToggleTimeOfDay.PerformClick();
                // Switching back shows period time at its 2:00 default.
                Assert.Equal("2:00", C.ledtMainClock.Text);
            }
        }

        [Fact]
        public void BuzzerSoundsWhileItsButtonOrKeyIsHeld()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                Button Buzzer = S.Screen<frmControlScreen>().btnSoundBuzzer;
                frmDisplayScreenLandscape D = S.Screen<frmDisplayScreenLandscape>();
                // The buzzer's PlaySound is read from the scoreboard's private field, and
                // IsLooping tells whether it is sounding.
                PlaySound Sound = (PlaySound)Drive.Field(typeof(Wrestling_Scoreboard_Standard.WrestlingScoreboardStandard), S, "m_oSoundBuzzer");
                Drive.Raise(Buzzer, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0));
                Assert.True(Sound.IsLooping);
                Drive.Raise(Buzzer, "OnMouseUp", new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0));
                Assert.False(Sound.IsLooping);
                // The B key on a display screen sounds the buzzer the same way, for as long as it
                // is held.
                Drive.Raise(D, "OnKeyDown", new KeyEventArgs(Keys.B));
                Assert.True(Sound.IsLooping);
                Drive.Raise(D, "OnKeyUp", new KeyEventArgs(Keys.B));
                Assert.False(Sound.IsLooping);
            }
        }

        [Fact]
        public void ConfiguredKeysActOnTheControlAndDisplayScreens()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                frmDisplayScreenLandscape D = S.Screen<frmDisplayScreenLandscape>();
                // G is mapped to team 1 +1 and applied. W (team 2 +1), S (start) and X (stop) are
                // used as configured keys, and they work on either screen.
                S.Options.KeyTeam1PlayerScorePlus1.Value = Keys.G;
                S.SaveAndApplyOptions();
                Drive.Press(C, Keys.G);
                Drive.Press(D, Keys.W);
                Drive.Press(D, Keys.S);
                Assert.True(S.PeriodTime.Running);
                Drive.Press(C, Keys.X);
                Assert.False(S.PeriodTime.Running);
                Assert.Equal(new[] { "1", "1" }, new[] { C.lednLeftPlayerScore.Text, C.lednRightPlayerScore.Text });
            }
        }

        [Fact]
        public void KeyDebounceCountsAHeldOrBouncingKeyOnce()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                frmControlScreen C = S.Screen<frmControlScreen>();
                // With a 300 ms debounce, the repeated and bouncing downs of Q count once; after
                // 350 ms a new press counts again, giving 2.
                S.Options.KeyDebounce.DebounceTime.Value = 300;
                foreach (string Step in new[] { "OnKeyDown", "OnKeyDown", "OnKeyUp", "OnKeyDown", "OnKeyUp" })
                    Drive.Raise(C, Step, new KeyEventArgs(Keys.Q));
                Assert.Equal("1", C.lednLeftPlayerScore.Text);
                Pump.For(350);
                Drive.Press(C, Keys.Q);
                Assert.Equal("2", C.lednLeftPlayerScore.Text);
            }
        }

        [Fact]
        public void DisplayScreensTakeTheLayoutAndLookTheOptionsGive()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                // The profile is replaced by three screens at once, and pumping waits until all
                // three are open.
                S.ReplaceCurrentProfile(new ReplaceProfileScreenList { Drive.ProfileScreen("control"), Drive.ProfileScreen("display-landscape"), Drive.ProfileScreen("display-portrait") });
                Pump.Until(() => S.Screens.Count() == 3);
                Assert.IsType<DisplayScreenPortraitWithTeamScores>(Drive.Layout(S.Screen<frmDisplayScreenPortrait>()));
                ScoreboardOptions O = S.Options;
                // Turning team scores off swaps both display layouts for their without-team-scores
                // types and hides the control screen's team score.
                O.UseTeamScores.Value = false;
                O.TextPeriod.Value = "Bout";
                O.ColorPeriod.Value = Color.Lime;
                O.DigitType.Value = LEDTypeEnum.Dots59;
                O.FontScoreboardTitle.Value = new Font(FontFamily.GenericSerif, 12F, FontStyle.Bold);
                S.SaveAndApplyOptions();
                Assert.False(S.Screen<frmControlScreen>().lednLeftTeamScore.Visible);
                Control Landscape = Drive.Layout(S.Screen<frmDisplayScreenLandscape>()), Portrait = Drive.Layout(S.Screen<frmDisplayScreenPortrait>());
                Assert.IsType<DisplayScreenLandscapeWithoutTeamScores>(Landscape);
                Assert.IsType<DisplayScreenPortraitWithoutTeamScores>(Portrait);
                foreach (Control Layout in new[] { Landscape, Portrait })
                {
                    LEDNumber Period = (LEDNumber)Drive.Member(Layout, "lednPeriod");
                    ContentDisplay Title = (ContentDisplay)Drive.Member(Layout, "cdTopDisplayContent");
                    // Each layout must show the Bout caption, lime period colour, Dots59 digits,
                    // the options' own top content object and the bold title font.
                    Assert.Equal(new object[] { "Bout", Color.Lime, LEDTypeEnum.Dots59, O.TopDisplayContent, FontStyle.Bold },
                        new object[] { ((Label)Drive.Member(Layout, "lblPeriod")).Text, Period.ForeColor, Period.DigitType, Title.Options, Title.MessageFont.Style });
                }
            }
        }
    }

    /// <summary>Drives the screens as a user does: clicks, keys and typing reach the same handlers.</summary>
    internal static class Drive
    {
        /// <summary>
        /// Clicks in the order given, so a sequence acts as a user's clicks would.
        /// </summary>
        public static void Click(params Button[] Buttons)
        {
            foreach (Button TheButton in Buttons)
                TheButton.PerformClick();
        }

        /// <summary>Digits typed on a focused LED.</summary>
        public static void Type(Control LED, string Digits)
        {
            // Keys.D0 plus the digit's offset from '0' gives the top-row key, so only the
            // characters '0' to '9' map to digit keys.
            foreach (char Digit in Digits)
                Raise(LED, "OnKeyDown", new KeyEventArgs(Keys.D0 + (Digit - '0')));
        }

        public static void Press(Control Screen, Keys Key)
        {
            // Down then up, so debounce and held-key handling see a complete press.
            Raise(Screen, "OnKeyDown", new KeyEventArgs(Key));
            Raise(Screen, "OnKeyUp", new KeyEventArgs(Key));
        }

        /// <summary>Raises a control's event through its protected On... method, as Windows Forms does.</summary>
        public static void Raise(Control Target, string Method, EventArgs Args)
        {
            // The overload is chosen by the runtime type of Args, so a KeyEventArgs finds
            // OnKeyDown(KeyEventArgs). Invoking Control's method dispatches to any override the
            // screen has.
            typeof(Control).GetMethod(Method, BindingFlags.NonPublic | BindingFlags.Instance, null, new[] { Args.GetType() }, null).Invoke(Target, new object[] { Args });
        }

        public static object Field(Type Owner, object Instance, string Name)
        {
            // The declaring type is passed because GetField with NonPublic does not return private
            // fields declared on base types.
            return Owner.GetField(Name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(Instance);
        }

        /// <summary>A control of a display layout by its designer name (a field or a property).</summary>
        public static object Member(object Owner, string Name)
        {
            const BindingFlags Flags = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance;
            // A designer name is looked up as a property first, falling back to a field.
            PropertyInfo Property = Owner.GetType().GetProperty(Name, Flags);
            return Property != null ? Property.GetValue(Owner) : Owner.GetType().GetField(Name, Flags).GetValue(Owner);
        }

        /// <summary>Whether one of the scoreboard's sounds was played: Mono's SoundPlayer keeps the wave it loaded to play.</summary>
        public static bool Played(TestScoreboard Scoreboard, string Sound)
        {
            // Reads the scoreboard's PlaySound field, then its SoundPlayer; the SoundPlayer's
            // mstream field is non-null once a wave has been loaded to play.
            object Player = Field(typeof(PlaySound), Field(typeof(Wrestling_Scoreboard_Standard.WrestlingScoreboardStandard), Scoreboard, Sound), "m_oPlayer");
            return Field(typeof(SoundPlayer), Player, "mstream") != null;
        }

        public static ScoreboardScreenControlBase Layout(Control Screen)
        {
            // Searches every control below the screen; Single requires exactly one layout control
            // among them.
            return Screen.Controls.Cast<Control>().SelectMany(Descendants).OfType<ScoreboardScreenControlBase>().Single();
        }

        private static IEnumerable<Control> Descendants(Control Parent)
        {
            // Yields the parent first, then its children's subtrees depth first.
            return new[] { Parent }.Concat(Parent.Controls.Cast<Control>().SelectMany(Descendants));
        }

        public static DisplayScreenLandscapeWithTeamScores Landscape(TestScoreboard Scoreboard)
        {
            // The cast holds only while the landscape screen uses its team-scores layout.
            return (DisplayScreenLandscapeWithTeamScores)Layout(Scoreboard.Screen<frmDisplayScreenLandscape>());
        }

        public static ReplaceProfileScreen ProfileScreen(string TypeId)
        {
            // Each profile screen gets 480 by 400 bounds at the origin.
            return new ReplaceProfileScreen { ScreenTypeId = TypeId, CurrentBounds = new Rectangle(0, 0, 480, 400) };
        }
    }
}
