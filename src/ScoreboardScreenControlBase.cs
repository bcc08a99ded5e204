using System.Windows.Forms;

namespace Wrestling_Scoreboard_Standard
{
    /// <summary>
    /// Base of the display screens' scoreboard controls. Each options change of the scoreboard
    /// reaches ApplyOptions; the control applies them itself once it is built, since the derived
    /// fields do not exist yet while this constructor runs.
    /// </summary>
    internal abstract class ScoreboardScreenControlBase : UserControl
    {
        public delegate void CodeResizingChangedEventHandler(ScoreboardScreenControlBase sender, bool IsCodeResizing);
        public delegate void IsFormActiveChangedEventHandler(ScoreboardScreenControlBase sender, bool IsFormActive);

        public event CodeResizingChangedEventHandler CodeResizingChanged;
        public event IsFormActiveChangedEventHandler IsFormActiveChanged;

        private readonly WrestlingScoreboardStandard m_oScoreboard;
        private bool m_CodeResizing;
        private bool m_IsFormActive;

        protected ScoreboardScreenControlBase(WrestlingScoreboardStandard TheScoreboard)
        {
            m_oScoreboard = TheScoreboard;
            m_oScoreboard.OptionsChanged += m_oScoreboard_OptionsChanged;
            Disposed += (sender, e) => m_oScoreboard.OptionsChanged -= m_oScoreboard_OptionsChanged;
        }

        protected abstract void ApplyOptions();

        /// <summary>
        /// A control the form replaced during this same change (its layout option changed) is
        /// disposed by then, and is skipped.
        /// </summary>
        private void m_oScoreboard_OptionsChanged(WrestlingScoreboardStandard sender)
        {
            if (!IsDisposed)
                ApplyOptions();
        }

        /// <summary>True while the form's size is being set by code; raises CodeResizingChanged on a change.</summary>
        public bool CodeResizing
        {
            get
            {
                return m_CodeResizing;
            }
            set
            {
                if (value == m_CodeResizing)
                    return;
                m_CodeResizing = value;
                CodeResizingChanged?.Invoke(this, value);
            }
        }

        /// <summary>Whether the form showing this control is active; raises IsFormActiveChanged on a change.</summary>
        public bool IsFormActive
        {
            get
            {
                return m_IsFormActive;
            }
            set
            {
                if (value == m_IsFormActive)
                    return;
                m_IsFormActive = value;
                IsFormActiveChanged?.Invoke(this, value);
            }
        }
    }
}
