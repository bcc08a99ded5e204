using System.Collections.Generic;
using System.Drawing;

namespace GALRARIX.LED
{
    /// <summary>
    /// An LED display of a time in parts (such as minutes and seconds). Parts holds the largest value of
    /// each part, which fixes its digits; separators are drawn between the parts in SeparatorColor
    /// with PaddingSeparator on each side.
    /// </summary>
    public class LEDTime : LEDBase
    {
        public enum TextModeEnum
        {
            /// <summary>The text is split at ":" and "." into the parts, as in "23:45" or "59.9".</summary>
            Interpreted = 0
        }

        private long[] m_aParts = { 99, 99 };
        private Color m_oSeparatorColor = Color.Red;
        private bool m_bShowSeparators = true;
        private int m_iPaddingSeparator = 5;
        private TextModeEnum m_lTextMode = TextModeEnum.Interpreted;

        public long[] Parts { get => m_aParts; set { m_aParts = value; Invalidate(); } }
        public Color SeparatorColor { get => m_oSeparatorColor; set { m_oSeparatorColor = value; Invalidate(); } }
        public bool ShowSeparators { get => m_bShowSeparators; set { m_bShowSeparators = value; Invalidate(); } }
        public int PaddingSeparator { get => m_iPaddingSeparator; set { m_iPaddingSeparator = value; Invalidate(); } }
        public TextModeEnum TextMode { get => m_lTextMode; set { m_lTextMode = value; Invalidate(); } }

        internal override Color SeparatorPaintColor => m_oSeparatorColor;
        internal override bool SeparatorsShown => m_bShowSeparators;

        /// <summary>
        /// Splits the text at ":" and "." and puts the pieces into the parts from the right. A piece
        /// after a "." (tenths) starts at the left of its part; the others are right-aligned. A separator
        /// shows only where the text has one.
        /// </summary>
        internal override List<LEDCell> GetCells()
        {
            var oPieces = new List<string>();
            var oSeparators = new List<char>();
            string sText = Text ?? "";
            int iStart = 0;
            for (int i = 0; i < sText.Length; i++)
            {
                if (sText[i] != ':' && sText[i] != '.') continue;
                oPieces.Add(sText.Substring(iStart, i - iStart));
                oSeparators.Add(sText[i]);
                iStart = i + 1;
            }
            if (sText.Length > 0) oPieces.Add(sText.Substring(iStart));

            var oCells = new List<LEDCell>();
            int iFirstPiece = oPieces.Count - m_aParts.Length;
            for (int iPart = 0; iPart < m_aParts.Length; iPart++)
            {
                int iPiece = iFirstPiece + iPart;
                string sPiece = iPiece >= 0 ? oPieces[iPiece] : "";
                List<LEDCell> oDigits = LEDPainter.DigitCells(m_aParts[iPart], FontSize, Spacing);
                if (iPiece > 0 && oSeparators[iPiece - 1] == '.' && sPiece.Length < oDigits.Count)
                    sPiece = sPiece.PadRight(oDigits.Count);
                LEDPainter.FillRight(oDigits, 0, oDigits.Count, sPiece);
                if (iPart < m_aParts.Length - 1)
                {
                    var oLast = oDigits[oDigits.Count - 1];
                    oLast.GapAfter = m_iPaddingSeparator;
                    oDigits[oDigits.Count - 1] = oLast;
                    char cSeparator = iPiece >= 0 && iPiece < oSeparators.Count ? oSeparators[iPiece] : ' ';
                    oDigits.Add(new LEDCell { Char = cSeparator, IsSeparator = true, Width = LEDPainter.SeparatorWidth(FontSize), GapAfter = m_iPaddingSeparator });
                }
                oCells.AddRange(oDigits);
            }
            return oCells;
        }
    }
}
