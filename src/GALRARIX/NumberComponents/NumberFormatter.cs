/*
 * Turns an INumberSource into text. The base class drives the formatting, and this class keeps the
 * source subscription, caches whether the source has a value along with the value itself, and
 * renders that cache with the format string. Every ValueChanged re-reads the source and formats
 * again.
 */
using System.Globalization;
using GALRARIX.FormatterComponentsGeneric;

namespace GALRARIX.NumberComponents
{
    /// <summary>
    /// The text of a number. The formatter is a .NET number format string such as "0". An empty
    /// number, no number or no format gives "".
    /// </summary>
    internal class NumberFormatter : FormatterSourceBase<INumberSource, string>
    {
        private INumberSource m_oNumberSource;
        private bool m_bHasValue;
        private long m_lValue;

        public NumberFormatter()
        {
        }

        public NumberFormatter(string TheFormatter, INumberSource TheSource) : base(TheFormatter, TheSource)
        {
        }

        public NumberFormatter(string TheFormatter, INumberSource TheSource, GALRARIX.Scoreboard.ScoreboardItemContainer TheScoreboardItemContainer, string TheDataOutputName)
            : base(TheFormatter, TheSource, TheScoreboardItemContainer, TheDataOutputName)
        {
        }

        protected override INumberSource m_oSource
        {
            get
            {
                return m_oNumberSource;
            }
            set
            {
                // Swapping sources unsubscribes the old one, so only the current source triggers
                // reformatting; setting null just detaches.
                if (m_oNumberSource != null)
                {
                    m_oNumberSource.ValueChanged -= m_oNumberSource_ValueChanged;
                }
                m_oNumberSource = value;
                if (m_oNumberSource != null)
                {
                    m_oNumberSource.ValueChanged += m_oNumberSource_ValueChanged;
                }
            }
        }

        private void m_oNumberSource_ValueChanged(INumberSource sender, NumberContainer.ValueChangedEventArgs e)
        {
            // The cache is filled first because formatting reads only the cached fields, never the
            // source.
            CacheSourceInfo();
            FormatCachedValue();
        }

        protected override void CacheSourceInfo()
        {
            // A missing or empty source counts as no value and caches 0.
            m_bHasValue = m_oNumberSource != null && !m_oNumberSource.IsEmpty;
            m_lValue = m_bHasValue ? m_oNumberSource.Value : 0;
        }

        protected override string GetFormattedValueFromCachedInfo()
        {
            if (!m_bHasValue || Formatter == null)
            {
                return "";
            }
            // The invariant culture keeps separators fixed: for example, 1234 with "#,0" gives
            // "1,234" on every machine.
            return m_lValue.ToString(Formatter, CultureInfo.InvariantCulture);
        }
    }
}
