/*
 * Checks the options upgrade prompt. The upgraders report whether a previous version can be
 * upgraded. The prompt's message box is replaced by one that records the buttons it was given and
 * returns a set answer, so the tests can see which question, if any, was asked.
 */
using System.Windows.Forms;
using GALRARIX.NetworkScoreboard;
using Xunit;

namespace GALRARIX.Tests.Host
{
    public class UpgradePromptTests
    {
        private class Upgrader : IPreviousVersionOptionsUpgrader
        {
            public bool Found;
            public string PreviousVersionProgramName { get { return "Old " + Found; } }
            public bool CanUpgradeFromPreviousVersion() { return Found; }
        }

        private class TestPrompt : OptionsUpgradePrompt
        {
            public DialogResult Answer = DialogResult.No;
            public string Shown = "";
            public TestPrompt(params IPreviousVersionOptionsUpgrader[] Upgraders) : base("New", Upgraders) { }
            /// <summary>
            /// Records the buttons in place of showing a box, and returns Answer as if the user had
            /// clicked it.
            /// </summary>
            protected override DialogResult ShowMessage(IWin32Window owner, string Message, MessageBoxButtons Buttons)
            {
                Shown += Buttons + " ";
                return Answer;
            }
        }

        [Fact]
        public void NothingFoundAsksNothingAndSaysSoOnlyWhenTheUserChose()
        {
            TestPrompt Prompt = new TestPrompt(new Upgrader());
            Assert.False(Prompt.CanUpgradeFromPreviousVersion());
            // When nothing can be upgraded, FirstRun shows nothing, while UserChoseToUpgrade shows
            // a single OK message; both return null.
            Assert.Null(Prompt.PromptToUpgrade(OptionsUpgradePrompt.UpgradeModeEnum.FirstRun, null));
            Assert.Equal("", Prompt.Shown);
            Assert.Null(Prompt.PromptToUpgrade(OptionsUpgradePrompt.UpgradeModeEnum.UserChoseToUpgrade, null));
            Assert.Equal("OK ", Prompt.Shown);
        }

        [Fact]
        public void OffersOnlyAnUpgraderThatCanUpgradeAndReturnsItOnYes()
        {
            Upgrader Found = new Upgrader { Found = true };
            // Only the second upgrader can upgrade, and only it is offered. With the default No
            // answer, FirstRun asks Yes/No and returns null.
            TestPrompt Prompt = new TestPrompt(new Upgrader(), Found);
            Assert.True(Prompt.CanUpgradeFromPreviousVersion());
            Assert.Null(Prompt.PromptToUpgrade(OptionsUpgradePrompt.UpgradeModeEnum.FirstRun, null));
            Assert.Equal("YesNo ", Prompt.Shown);

            Prompt.Answer = DialogResult.Yes;
            // A Yes returns the upgrader that can upgrade.
            Assert.Same(Found, Prompt.PromptToUpgrade(OptionsUpgradePrompt.UpgradeModeEnum.UserChoseToUpgrade, null));
        }
    }
}
