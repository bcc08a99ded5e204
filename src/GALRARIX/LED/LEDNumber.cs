using System.Collections.Generic;

namespace GALRARIX.LED
{
    /// <summary>
    /// An LED display of a number. MaxValue fixes the number of digits (a leading "1" of MaxValue
    /// gets a narrow place); Text is shown right-aligned, and empty text shows no digit.
    /// </summary>
    public class LEDNumber : LEDBase
    {
        private long m_lMaxValue = 99;

        public long MaxValue { get => m_lMaxValue; set { m_lMaxValue = value; Invalidate(); } }

        internal override List<LEDCell> GetCells()
        {
            List<LEDCell> oCells = LEDPainter.DigitCells(m_lMaxValue, FontSize, Spacing);
            LEDPainter.FillRight(oCells, 0, oCells.Count, Text ?? "");
            return oCells;
        }
    }
}
