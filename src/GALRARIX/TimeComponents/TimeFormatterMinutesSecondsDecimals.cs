using System;
using System.Globalization;

namespace GALRARIX.TimeComponents
{
    /// <summary>
    /// Minutes and seconds, "M:SS", the seconds padded to TheSecondsDigits. Under one minute,
    /// when TheDecimals is above zero, the seconds and that many decimals are shown instead,
    /// "S.d". Parts of a second are cut off, not rounded.
    /// </summary>
    public class TimeFormatterMinutesSecondsDecimals
    {
        private int m_iSecondsDigits;
        private int m_iDecimals;

        public TimeFormatterMinutesSecondsDecimals(int TheSecondsDigits, int TheDecimals)
        {
            m_iSecondsDigits = TheSecondsDigits;
            m_iDecimals = TheDecimals;
        }

        public string Format(TimeSpan TheTime)
        {
            long Ticks = TheTime.Ticks;
            if (m_iDecimals > 0 && Ticks < TimeSpan.TicksPerMinute)
            {
                long Seconds = Ticks / TimeSpan.TicksPerSecond;
                long Fraction = (Ticks % TimeSpan.TicksPerSecond) * (long)Math.Pow(10, m_iDecimals) / TimeSpan.TicksPerSecond;
                return Seconds.ToString(CultureInfo.InvariantCulture) + "." + Fraction.ToString(CultureInfo.InvariantCulture).PadLeft(m_iDecimals, '0');
            }

            long TotalSeconds = Ticks / TimeSpan.TicksPerSecond;
            return (TotalSeconds / 60).ToString(CultureInfo.InvariantCulture) + ":" + (TotalSeconds % 60).ToString(CultureInfo.InvariantCulture).PadLeft(m_iSecondsDigits, '0');
        }
    }
}
