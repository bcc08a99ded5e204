using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Scoreboard
{
    /// <summary>
    /// The root of a scoreboard program: runs it (MainCore), holds its items and closes it as a
    /// whole. Closing any of its screens closes the whole scoreboard.
    /// </summary>
    public abstract class BaseScoreboard
    {
        private readonly ScoreboardItemContainer m_oScoreboardItems = new ScoreboardItemContainer();
        internal readonly List<BaseScoreboardForm> m_oScreens = new List<BaseScoreboardForm>();
        private ApplicationContext m_oContext;
        private bool m_Closing;

        /// <summary>Runs a scoreboard: creates it, launches it and runs the message loop until it closes.</summary>
        public static void MainCore<T>() where T : BaseScoreboard, new()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            T TheScoreboard = new T();
            TheScoreboard.m_oContext = new ApplicationContext();
            TheScoreboard.Launch();
            // A scoreboard that closed during its launch (intro exit) has no loop to run.
            if (!TheScoreboard.m_Closing)
                Application.Run(TheScoreboard.m_oContext);
        }

        /// <summary>Called once by MainCore before the message loop starts.</summary>
        protected abstract void Launch();

        public abstract string ProgramName { get; }

        /// <summary>The name of the program's key under the registry's program settings.</summary>
        protected string ProgramNameRegistry
        {
            get { return ProgramName; }
        }

        /// <summary>A short program name, as in window captions.</summary>
        public string VersionSignatureCheckShortName
        {
            get { return ProgramName; }
        }

        public ScoreboardItemContainer ScoreboardItems
        {
            get { return m_oScoreboardItems; }
        }

        public abstract Image GetImageIcon();

        /// <summary>
        /// Called from a screen's FormClosing: asks first when ConfirmClose (No sets Cancel), then
        /// closes the whole scoreboard.
        /// </summary>
        public void FormClosing(ref bool Cancel, bool ConfirmClose)
        {
            if (ConfirmClose && !AskToCloseScoreboard())
            {
                Cancel = true;
                return;
            }
            DoCloseScoreboardProcess();
        }

        protected virtual bool AskToCloseScoreboard()
        {
            return MessageBox.Show("Would you like to close the scoreboard?", ProgramName, MessageBoxButtons.YesNo,
                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) == DialogResult.Yes;
        }

        /// <summary>True once the scoreboard started closing.</summary>
        internal bool Closing
        {
            get { return m_Closing; }
        }

        /// <summary>Closes the whole scoreboard once: every screen is marked closing, then CloseScoreboard runs.</summary>
        protected void DoCloseScoreboardProcess()
        {
            if (m_Closing)
                return;
            m_Closing = true;
            foreach (BaseScoreboardForm Screen in m_oScreens)
                Screen.IsClosing = true;
            CloseScoreboard();
        }

        /// <summary>Closes the remaining screens (marked closing by DoCloseScoreboardProcess) and ends the message loop.</summary>
        protected virtual void CloseScoreboard()
        {
            // The screen whose own close started this finishes closing by itself.
            foreach (BaseScoreboardForm Screen in m_oScreens.ToArray())
                if (!Screen.InFormClosing && !Screen.IsDisposed)
                    Screen.Close();
            if (m_oContext != null)
                m_oContext.ExitThread();
        }
    }
}
