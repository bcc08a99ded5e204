/*
 * Turns a Clock's time into display text through a TimeFormatterMinutesSecondsDecimals. Setting
 * the source moves the time and running handlers from the old clock to the new one. Each time
 * change caches whether the clock holds a time and what that time is, then calls FormatCachedValue
 * to build the text from that cache. A change of running state formats nothing but tells the data
 * output that its state changed.
 */
using GALRARIX.FormatterComponentsGeneric;

namespace GALRARIX.TimeComponents
{
    /// <summary>
    /// The text of a clock's time. An empty clock, no clock or no formatter gives "".
    /// </summary>
    internal class ClockFormatter : FormatterSourceBase<Clock, TimeFormatterMinutesSecondsDecimals>
    {
        private Clock m_oClock;
        private bool m_bHasTime;
        private System.TimeSpan m_tsTime;

        public ClockFormatter()
        {
        }

        public ClockFormatter(TimeFormatterMinutesSecondsDecimals TheFormatter, Clock TheSource) : base(TheFormatter, TheSource)
        {
        }

        public ClockFormatter(TimeFormatterMinutesSecondsDecimals TheFormatter, Clock TheSource, GALRARIX.Scoreboard.ScoreboardItemContainer TheScoreboardItemContainer, string TheDataOutputName)
            : base(TheFormatter, TheSource, TheScoreboardItemContainer, TheDataOutputName)
        {
        }

        protected override Clock m_oSource
        {
            get
            {
                return m_oClock;
            }
            set
            {
                // Unhooking the old clock before the swap keeps a replaced clock from still
                // driving this formatter.
                if (m_oClock != null)
                {
                    m_oClock.CurrentTimeChanged -= m_oClock_CurrentTimeChanged;
                    m_oClock.RunningChanged -= m_oClock_RunningChanged;
                }
                m_oClock = value;
                if (m_oClock != null)
                {
                    m_oClock.CurrentTimeChanged += m_oClock_CurrentTimeChanged;
                    m_oClock.RunningChanged += m_oClock_RunningChanged;
                }
            }
        }

        private void m_oClock_CurrentTimeChanged(Clock source, System.TimeSpan NewTime)
        {
            CacheSourceInfo();
            FormatCachedValue();
        }

        /// <summary>The data output sends again: its packets carry whether the clock runs.</summary>
        private void m_oClock_RunningChanged(Clock source, bool NewRunning)
        {
            Raise_IScoreboardDataOutputItem_StateChanged();
        }

        protected override void CacheSourceInfo()
        {
            // An empty clock counts as having no time, so its stored zero is shown as "" rather
            // than as a formatted zero.
            m_bHasTime = m_oClock != null && !m_oClock.IsEmpty;
            m_tsTime = m_bHasTime ? m_oClock.CurrentTime : System.TimeSpan.Zero;
        }

        protected override string GetFormattedValueFromCachedInfo()
        {
            if (!m_bHasTime || Formatter == null)
            {
                return "";
            }
            // For example, 83 seconds with two seconds digits and no decimals gives 83 / 60 = 1
            // minute and 83 % 60 = 23 seconds, so the text is "1:23".
            return Formatter.Format(m_tsTime);
        }
    }
}
