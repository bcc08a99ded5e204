/*
 * Shows a modeless startup window, or skips it, and reports the choice through the delegate given
 * to the constructor. When ShowIntroAtStartup is off, Show calls the delegate with Continue at
 * once. Otherwise it builds the window and returns, and the delegate runs from FormClosed. The
 * reason starts as Exit and only the Continue button changes it, so the X, Escape and Exit all
 * report Exit.
 */
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.OptionsModular;

namespace GALRARIX.ScoreboardIntro
{
    /// <summary>
    /// The window shown before the scoreboard starts: program name and logo, a "Show this screen
    /// at startup" check on ShowIntroAtStartup, Continue and Exit. It reports how it closed
    /// through OnClosed; closing it by its X counts as Exit.
    /// </summary>
    public class ScoreboardIntro
    {
        public enum IntroCloseReasonEnum
        {
            Continue,
            Exit
        }

        public delegate void IntroClosedEventHandler(IntroCloseReasonEnum CloseReason);

        private readonly string m_sProgramName;
        private readonly Image m_oLogo;
        private readonly BooleanOption m_oShowIntroAtStartup;
        private readonly IntroClosedEventHandler m_oOnClosed;
        private IntroCloseReasonEnum m_lCloseReason = IntroCloseReasonEnum.Exit;
        internal Form m_oForm;

        public ScoreboardIntro(string ProgramName, Image Logo, BooleanOption ShowIntroAtStartup, IntroClosedEventHandler OnClosed)
        {
            m_sProgramName = ProgramName;
            m_oLogo = Logo;
            m_oShowIntroAtStartup = ShowIntroAtStartup;
            m_oOnClosed = OnClosed;
        }

        /// <summary>Shows the window; when the intro is not to be shown, reports Continue at once.</summary>
        public void Show()
        {
            if (!m_oShowIntroAtStartup.Value)
            {
                m_oOnClosed(IntroCloseReasonEnum.Continue);
                return;
            }
            m_oForm = new Form { Text = m_sProgramName, FormBorderStyle = FormBorderStyle.FixedDialog, MaximizeBox = false, MinimizeBox = false, StartPosition = FormStartPosition.CenterScreen, ClientSize = new Size(420, 280) };
            PictureBox Logo = new PictureBox { Image = m_oLogo, SizeMode = PictureBoxSizeMode.Zoom, Bounds = new Rectangle(10, 10, 400, 150) };
            Label Name = new Label { Text = m_sProgramName, Font = new Font(m_oForm.Font.FontFamily, 14f, FontStyle.Bold), TextAlign = ContentAlignment.MiddleCenter, Bounds = new Rectangle(10, 165, 400, 35) };
            CheckBox ShowAtStartup = new CheckBox { Text = "Show this screen at startup", Checked = m_oShowIntroAtStartup.Value, AutoSize = true, Location = new Point(12, 245) };
            // The option is written on every change, so unchecking and then exiting still stores
            // the choice.
            ShowAtStartup.CheckedChanged += (sender, e) => m_oShowIntroAtStartup.Value = ShowAtStartup.Checked;
            Button Continue = new Button { Text = "Continue", Bounds = new Rectangle(234, 240, 85, 28) };
            Continue.Click += (sender, e) => { m_lCloseReason = IntroCloseReasonEnum.Continue; m_oForm.Close(); };
            Button Exit = new Button { Text = "Exit", Bounds = new Rectangle(325, 240, 85, 28) };
            Exit.Click += (sender, e) => m_oForm.Close();
            m_oForm.Controls.AddRange(new Control[] { Logo, Name, ShowAtStartup, Continue, Exit });
            // Enter presses Continue and Escape presses Exit.
            m_oForm.AcceptButton = Continue;
            m_oForm.CancelButton = Exit;
            // Runs once the window has closed, with whichever reason the buttons left in
            // m_lCloseReason.
            m_oForm.FormClosed += (sender, e) => m_oOnClosed(m_lCloseReason);
            // Show returns before the user chooses, so the caller learns the outcome only through
            // the delegate.
            m_oForm.Show();
            // Focus is set after Show because a control on a hidden form cannot take focus.
            Continue.Focus();
        }
    }
}
