/*
 * Checks scoreboard rules beneath the screens by calling the scoreboard's methods and controllers
 * directly and reading its formatted data values. The tests cover when the period clock may be
 * reset or set, how timeouts take and give back the main clock, what a period change does to the
 * clock, and the ranges of numeric values. Each test starts its own scoreboard and disposes it.
 */
using System;
using System.Linq;
using Wrestling_Scoreboard_Standard;
using Xunit;
using static Wrestling_Scoreboard_Standard.WrestlingScoreboardStandard;

namespace WrestlingScoreboardStandard.Tests
{
    /// <summary>The scoreboard's rules that the screen jobs rest on.</summary>
    public class ScoreboardRuleTests
    {
        [Fact]
        public void OnlyThePeriodClockOnTheMainClockIsResetOrSetUnlessForced()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                // The 5 s is set while the period clock is on the main clock; after that, time of
                // day and then a timeout take it over.
                S.PeriodTimeController.SetTime(TimeSpan.FromSeconds(5));
                S.Options.ConfirmPeriodTimeReset.Value = true;
                S.ToggleTimeOfDay();
                UIHelper.PeriodTimeResetWithConfirmation(S);
                // SetTime is refused while the period clock is off the main clock, so the display
                // still reads 5.0, not 9.0, and neither reset asks a Reset question.
                S.PeriodTimeController.SetTime(TimeSpan.FromSeconds(9));
                S.Timeout1Toggle();
                S.PeriodTimeReset();
                Assert.Equal("5.0", S.PeriodTimeFormatted.Data);
                Assert.DoesNotContain(S.Dialogs.Seen, Text => Text.Contains("Reset"));
                // Forcing resets anyway, ends the timeout and puts period time back on the main
                // clock, at the 2:00 default length.
                S.PeriodTimeResetForce();
                Assert.Equal(new object[] { MainClockSourceEnum.PeriodTime, TimeoutTypeEnum.None, "2:00" },
                    new object[] { S.MainClockSource.Data, S.TimeoutType.Data, S.PeriodTimeFormatted.Data });
            }
        }

        [Fact]
        public void ATimeoutEndsOnTheClockShownBeforeItAndTheNextStartsFromItsLength()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                // Timeout 1 lasts 1 s, so the wait below is short.
                S.Options.TimeTimeout1.Value = TimeSpan.FromSeconds(1);
                S.ToggleTimeOfDay();
                // Timeout 2, then timeout 1, while time of day is shown: timeout 1 takes over at
                // its length of 1.0.
                S.Timeout2Toggle();
                S.Timeout1Toggle();
                Assert.Equal("1.0", S.TimeoutTimeFormatted.Data);
                // When timeout 1 runs out, the main clock goes back to time of day, the source
                // shown before the timeouts.
                Pump.Until(() => S.TimeoutType.Data == TimeoutTypeEnum.None);
                Assert.Equal(MainClockSourceEnum.TimeOfDay, S.MainClockSource.Data);
                // Toggling timeout 2 on and off again still leaves time of day on the main clock.
                S.Timeout2Toggle();
                S.Timeout2Toggle();
                Assert.Equal("0.0", S.TimeoutTimeFormatted.Data);
                Assert.Equal(MainClockSourceEnum.TimeOfDay, S.MainClockSource.Data);
            }
        }

        [Fact]
        public void APeriodChangeResetsTheClockToTheNewPeriodsLengthEndingATimeout()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                S.Options.TimePeriodLength9.Value = TimeSpan.FromSeconds(20);
                S.Timeout1Toggle();
                using (PeriodControllerFrontend Period = new PeriodControllerFrontend(S))
                {
                    // 12 is clamped to 9, so period 9's 20 s length is loaded and the timeout is
                    // ended, giving 9, PeriodTime and 20.0.
                    Period.SetValue(12);
                    Assert.Equal(new object[] { "9", MainClockSourceEnum.PeriodTime, "20.0" },
                        new object[] { S.PeriodFormatted.Data, S.MainClockSource.Data, S.PeriodTimeFormatted.Data });
                    S.PeriodTimeController.SetTime(TimeSpan.FromSeconds(7));
                    // 9 plus 1 is clamped back to 9, so the period does not change and the 7 s set
                    // by hand stays.
                    Period.ChangeValue(1);
                    Assert.Equal("7.0", S.PeriodTimeFormatted.Data);
                }
                // The confirmation option is left at its default here, and no period question is
                // recorded.
                Assert.Empty(S.Dialogs.Seen.Where(Text => Text.Contains("period")));
            }
        }

        [Fact]
        public void NumbersStayInTheirRangesAndMatchAndWeightMayBeEmpty()
        {
            using (TestScoreboard S = TestScoreboard.Start())
            {
                // Values above range are clamped: 150 becomes 99, 250 becomes 199 and 12345
                // becomes 9999. Lowering the weight gives 0, and period 0 becomes 1.
                S.Team1PlayerScoreController.SetValue(150);
                S.Team2TeamScoreController.SetValue(250);
                S.MatchNumberController.SetValue(12345);
                S.WeightController.ChangeValue(-1);
                S.PeriodController.SetValue(0);
                Assert.Equal(new[] { "99", "199", "9999", "0", "1" }, new[] { S.Team1PlayerScoreFormatted, S.Team2TeamScoreFormatted,
                    S.MatchNumberFormatted, S.WeightFormatted, S.PeriodFormatted }.Select(Value => Value.Data));
                // ClearValue empties the match number; a change from empty counts from zero, so +1
                // gives 1.
                S.MatchNumberController.ClearValue();
                Assert.Equal("", S.MatchNumberFormatted.Data);
                S.MatchNumberController.ChangeValue(1);
                Assert.Equal("1", S.MatchNumberFormatted.Data);
            }
        }
    }
}
