using System;
using System.Globalization;
using GALRARIX.FormatterComponentsGeneric;

namespace GALRARIX.TimeComponents
{
    /// <summary>
    /// The wall-clock time as text for a two-part time LED. The formatter is a .NET date format
    /// string, "h:mm" by default. Each Tick() reads the time again; DataChanged follows only when
    /// the text changes.
    /// </summary>
    internal class TimeOfDay : FormatterBase<string>
    {
        // Initialised before the base constructor makes its first format.
        private DateTime m_dtNow = DateTime.Now;

        public TimeOfDay() : this("h:mm")
        {
        }

        public TimeOfDay(string TheFormatter) : base(TheFormatter)
        {
        }

        public TimeOfDay(string TheFormatter, GALRARIX.Scoreboard.ScoreboardItemContainer TheScoreboardItemContainer, string TheDataOutputName)
            : base(TheFormatter, TheScoreboardItemContainer, TheDataOutputName)
        {
        }

        public void Tick()
        {
            m_dtNow = DateTime.Now;
            FormatCachedValue();
        }

        protected override string GetFormattedValueFromCachedInfo()
        {
            if (Formatter == null)
            {
                return "";
            }
            return m_dtNow.ToString(Formatter, CultureInfo.InvariantCulture);
        }
    }
}
