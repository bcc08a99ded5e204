using System.Drawing;
using System.Windows.Forms;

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
        private bool m_FullScreen;
        // While full screen: the state to go back to.
        private Rectangle m_oNormalBounds;
        private bool m_MaximizedBeforeFullScreen;
        private FormBorderStyle m_lBorderStyleBeforeFullScreen;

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
            get { return m_FullScreen; }
        }

        /// <summary>The bounds the screen has when neither maximized nor full screen.</summary>
        internal Rectangle NormalBounds
        {
            get { return m_FullScreen ? m_oNormalBounds : WindowState == FormWindowState.Normal ? Bounds : RestoreBounds; }
        }

        /// <summary>Maximized, or maximized before going full screen.</summary>
        internal bool IsNormalMaximized
        {
            get { return m_FullScreen ? m_MaximizedBeforeFullScreen : WindowState == FormWindowState.Maximized; }
        }

        /// <summary>Full screen covers the screen's display without a border; flipping back restores the state before.</summary>
        public void FlipFullScreen()
        {
            CodeResizing = true;
            if (m_FullScreen)
                ExitFullScreen();
            else
                EnterFullScreen(NormalBounds, WindowState == FormWindowState.Maximized);
            CodeResizing = false;
        }

        private void EnterFullScreen(Rectangle NormalBounds, bool Maximized)
        {
            m_oNormalBounds = NormalBounds;
            m_MaximizedBeforeFullScreen = Maximized;
            m_lBorderStyleBeforeFullScreen = FormBorderStyle;
            m_FullScreen = true;
            WindowState = FormWindowState.Normal;
            FormBorderStyle = FormBorderStyle.None;
            Bounds = Screen.FromRectangle(NormalBounds).Bounds;
        }

        private void ExitFullScreen()
        {
            m_FullScreen = false;
            FormBorderStyle = m_lBorderStyleBeforeFullScreen;
            Bounds = m_oNormalBounds;
            if (m_MaximizedBeforeFullScreen) WindowState = FormWindowState.Maximized;
        }

        /// <summary>Gives the screen its profile state; empty bounds keep the screen's own size and position.</summary>
        internal void ApplyState(Rectangle NormalBounds, bool Maximized, bool FullScreen)
        {
            CodeResizing = true;
            if (m_FullScreen) ExitFullScreen();
            WindowState = FormWindowState.Normal;
            if (NormalBounds.Width > 0 && NormalBounds.Height > 0)
            {
                StartPosition = FormStartPosition.Manual;
                Bounds = NormalBounds;
            }
            if (FullScreen)
                EnterFullScreen(Bounds, Maximized);
            else if (Maximized)
                WindowState = FormWindowState.Maximized;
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
