/*
 * Checks that a fresh start opens exactly one control screen and one landscape display, and that
 * the unregistered notice naming the Control Screen was answered.
 */
using System.Linq;
using Wrestling_Scoreboard_Standard;
using Xunit;

namespace WrestlingScoreboardStandard.Tests
{
    public class StartTests
    {
        [Fact]
        public void StartShowsTheIntroTheTrialNoticeThenTheDefaultScreens()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                Assert.Single(Scoreboard.Screens.OfType<frmControlScreen>());
                Assert.Single(Scoreboard.Screens.OfType<frmDisplayScreenLandscape>());
                Assert.Contains(Scoreboard.Dialogs.Seen, Text => Text.Contains("not registered") && Text.Contains("Control Screen"));
            }
        }
    }
}
