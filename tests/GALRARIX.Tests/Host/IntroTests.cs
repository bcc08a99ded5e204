/*
 * Checks the intro. With ShowIntro off, Show reports Continue to the callback at once and creates
 * no form. With it on, Show opens the form, and closing that form reports Exit.
 */
using GALRARIX.OptionsModular;
using Xunit;
using Intro = GALRARIX.ScoreboardIntro.ScoreboardIntro;

namespace GALRARIX.Tests.Host
{
    public class IntroTests
    {
        [Fact]
        public void IntroContinuesAtOnceWhenHiddenAndItsCloseBoxMeansExit()
        {
            string Reasons = "";
            BooleanOption ShowIntro = new BooleanOption(false);
            // The callback appends each reason followed by a space, so the assertions check the
            // order of the reasons too.
            Intro TheIntro = new Intro("Test", null, ShowIntro, Reason => Reasons += Reason + " ");
            TheIntro.Show();
            Assert.Equal("Continue ", Reasons);
            Assert.Null(TheIntro.m_oForm);

            ShowIntro.Value = true;
            TheIntro.Show();
            Assert.True(TheIntro.m_oForm.Visible);
            TheIntro.m_oForm.Close();
            Assert.Equal("Continue Exit ", Reasons);
        }
    }
}
