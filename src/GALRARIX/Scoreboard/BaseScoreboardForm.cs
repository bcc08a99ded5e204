using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Common;

namespace GALRARIX.Scoreboard
{
    /// <summary>
    /// A screen of a scoreboard. The host sets Scoreboard before showing it, marks it IsClosing
    /// when it closes it itself, and sets CodeResizing while it changes its bounds.
    /// </summary>
    public class BaseScoreboardForm : Form
    {
        public delegate void CodeResizingChangedEventHandler(BaseScoreboardForm sender, bool IsCodeResizing);

        /// <summary>Raised when CodeResizing changes.</summary>
        public event CodeResizingChangedEventHandler CodeResizingChanged;

        private BaseScoreboard m_oScoreboard;
        private bool m_IsClosing;
        private bool m_CodeResizing;
        private bool m_InFormClosing;
        // Normal bounds, maximized and full screen, kept as every window's state is.
        private readonly WindowState m_oWindowState;

        public BaseScoreboardForm()
        {
            m_oWindowState = new WindowState(null, null, this);
        }

        /// <summary>The scoreboard this screen belongs to; its screens close with it.</summary>
        public BaseScoreboard Scoreboard
        {
            get { return m_oScoreboard; }
            set
            {
                if (m_oScoreboard != null) m_oScoreboard.m_oScreens.Remove(this);
                m_oScoreboard = value;
                if (m_oScoreboard != null && !m_oScoreboard.m_oScreens.Contains(this)) m_oScoreboard.m_oScreens.Add(this);
            }
        }

        /// <summary>True once the scoreboard closes this screen itself: the screen must not ask or cancel.</summary>
        public bool IsClosing
        {
            get { return m_IsClosing; }
            internal set { m_IsClosing = value; }
        }

        /// <summary>True while the host changes the screen's bounds (profile state, full screen).</summary>
        public bool CodeResizing
        {
            get { return m_CodeResizing; }
            internal set
            {
                if (value == m_CodeResizing) return;
                m_CodeResizing = value;
                CodeResizingChanged?.Invoke(this, value);
            }
        }

        /// <summary>True while this screen's FormClosing event runs.</summary>
        internal bool InFormClosing
        {
            get { return m_InFormClosing; }
        }

        internal bool IsFullScreen
        {
            get { return m_oWindowState.IsFullScreen; }
        }

        /// <summary>The bounds the screen has when neither maximized nor full screen.</summary>
        internal Rectangle NormalBounds
        {
            get { return m_oWindowState.NormalBounds; }
        }

        /// <summary>Maximized, or maximized before going full screen.</summary>
        internal bool IsNormalMaximized
        {
            get { return m_oWindowState.IsNormalMaximized; }
        }

        /// <summary>Full screen covers the screen's display without a border; flipping back restores the state before.</summary>
        public void FlipFullScreen()
        {
            CodeResizing = true;
            m_oWindowState.FlipFullScreen();
            CodeResizing = false;
        }

        /// <summary>Gives the screen its profile state; empty bounds keep the screen's own size and position.</summary>
        internal void ApplyState(Rectangle NormalBounds, bool Maximized, bool FullScreen)
        {
            CodeResizing = true;
            m_oWindowState.Apply(NormalBounds, Maximized, FullScreen);
            CodeResizing = false;
        }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            m_InFormClosing = true;
            try
            {
                base.OnFormClosing(e);
            }
            finally
            {
                m_InFormClosing = false;
            }
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            if (m_oScoreboard != null) m_oScoreboard.m_oScreens.Remove(this);
            base.OnFormClosed(e);
        }
    }
}
