using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace GALRARIX.LED
{
    /// <summary>One place of an LED: a digit (full or narrow) or a separator between time parts.</summary>
    internal struct LEDCell
    {
        public char Char;
        public int Width;
        public bool IsSeparator;
        /// <summary>Space after this cell before the next one.</summary>
        public int GapAfter;
    }

    /// <summary>
    /// Draws the digits of LEDNumber and LEDTime. A digit cell is FontSize high and 5/9 of that wide
    /// (the 5x9 dot grid); a narrow leading "1" and a separator are about a ninth of the height wide.
    /// </summary>
    internal static class LEDPainter
    {
        // Seven segments: a=1 top, b=2 top right, c=4 bottom right, d=8 bottom, e=16 bottom left,
        // f=32 top left, g=64 middle.
        private static readonly Dictionary<char, int> m_oSegments = new Dictionary<char, int>
        {
            {'0', 63}, {'1', 6}, {'2', 91}, {'3', 79}, {'4', 102}, {'5', 109}, {'6', 125}, {'7', 7},
            {'8', 127}, {'9', 111}, {'-', 64}, {' ', 0}
        };

        // 5x9 dot matrix, nine rows of five dots each.
        private static readonly Dictionary<char, string> m_oDots = new Dictionary<char, string>
        {
            {'0', ".###.|#...#|#...#|#...#|#...#|#...#|#...#|#...#|.###."},
            {'1', "..#..|.##..|#.#..|..#..|..#..|..#..|..#..|..#..|#####"},
            {'2', ".###.|#...#|....#|....#|...#.|..#..|.#...|#....|#####"},
            {'3', ".###.|#...#|....#|....#|..##.|....#|....#|#...#|.###."},
            {'4', "...#.|..##.|.#.#.|#..#.|#..#.|#####|...#.|...#.|...#."},
            {'5', "#####|#....|#....|####.|....#|....#|....#|#...#|.###."},
            {'6', ".###.|#....|#....|####.|#...#|#...#|#...#|#...#|.###."},
            {'7', "#####|....#|....#|...#.|..#..|..#..|.#...|.#...|.#..."},
            {'8', ".###.|#...#|#...#|#...#|.###.|#...#|#...#|#...#|.###."},
            {'9', ".###.|#...#|#...#|#...#|.####|....#|....#|....#|.###."},
            {'-', ".....|.....|.....|.....|.###.|.....|.....|.....|....."},
            {' ', ".....|.....|.....|.....|.....|.....|.....|.....|....."}
        };

        public static int DigitWidth(int Height) => (int)Math.Round(Height * 5 / 9.0, MidpointRounding.AwayFromZero);
        public static int NarrowWidth(int Height) => (int)Math.Ceiling(Height / 9.0);
        public static int SeparatorWidth(int Height) => (int)Math.Round(Height / 9.0, MidpointRounding.AwayFromZero);

        /// <summary>
        /// The digit places for a largest value: one per digit, the first narrow when the largest
        /// value starts with 1 (199 needs only a "1" in front).
        /// </summary>
        public static List<LEDCell> DigitCells(long MaxValue, int Height, int Spacing)
        {
            string sMax = Math.Abs(MaxValue).ToString();
            var oCells = new List<LEDCell>();
            for (int i = 0; i < sMax.Length; i++)
            {
                bool bNarrow = i == 0 && sMax.Length > 1 && sMax[0] == '1';
                oCells.Add(new LEDCell { Char = ' ', Width = bNarrow ? NarrowWidth(Height) : DigitWidth(Height), GapAfter = Spacing });
            }
            return oCells;
        }

        /// <summary>Puts the text into the cells from the right; what does not fit is cut off on the left.</summary>
        public static void FillRight(List<LEDCell> Cells, int Start, int Count, string Text)
        {
            for (int i = 0; i < Count; i++)
            {
                int iChar = Text.Length - Count + i;
                var oCell = Cells[Start + i];
                oCell.Char = iChar >= 0 ? Text[iChar] : ' ';
                Cells[Start + i] = oCell;
            }
        }

        /// <summary>Width and height the cells need at scale 1, paddings included.</summary>
        public static Size NaturalSize(List<LEDCell> Cells, int Height, int PaddingHoriz, int PaddingVertical)
        {
            int iWidth = 2 * PaddingHoriz;
            for (int i = 0; i < Cells.Count; i++)
                iWidth += Cells[i].Width + (i < Cells.Count - 1 ? Cells[i].GapAfter : 0);
            return new Size(iWidth, Height + 2 * PaddingVertical);
        }

        /// <summary>Paints the cells, scaled to fit the area and centred in it.</summary>
        public static void Paint(Graphics G, Rectangle Area, List<LEDCell> Cells, int Height, int PaddingHoriz, int PaddingVertical,
            LEDTypeEnum DigitType, Color DigitColor, Color SeparatorColor, bool ShowSeparators, Font FontDigitFont)
        {
            if (Height <= 0 || Cells.Count == 0) return;
            Size oNatural = NaturalSize(Cells, Height, PaddingHoriz, PaddingVertical);
            float fScale = Math.Min(Area.Width / (float)oNatural.Width, Area.Height / (float)oNatural.Height);
            if (fScale <= 0) return;
            G.SmoothingMode = SmoothingMode.AntiAlias;
            float fX = Area.X + (Area.Width - oNatural.Width * fScale) / 2 + PaddingHoriz * fScale;
            float fY = Area.Y + (Area.Height - oNatural.Height * fScale) / 2 + PaddingVertical * fScale;
            float fH = Height * fScale;
            foreach (LEDCell oCell in Cells)
            {
                var oRect = new RectangleF(fX, fY, oCell.Width * fScale, fH);
                if (oCell.IsSeparator)
                {
                    if (ShowSeparators && oCell.Char != ' ') DrawSeparator(G, oRect, oCell.Char, DigitType, SeparatorColor);
                }
                else
                {
                    DrawChar(G, oRect, oCell.Char, DigitType, DigitColor, FontDigitFont);
                }
                fX += (oCell.Width + oCell.GapAfter) * fScale;
            }
        }

        /// <summary>A colon (two marks) or a decimal point (one mark at the bottom).</summary>
        private static void DrawSeparator(Graphics G, RectangleF R, char Separator, LEDTypeEnum DigitType, Color TheColor)
        {
            float fSize = R.Width;
            float[] aY = Separator == '.' ? new[] { R.Bottom - fSize } : new[] { R.Y + R.Height / 3 - fSize / 2, R.Y + R.Height * 2 / 3 - fSize / 2 };
            using (var oBrush = new SolidBrush(TheColor))
            {
                foreach (float fY in aY)
                {
                    if (DigitType == LEDTypeEnum.Dots59) G.FillEllipse(oBrush, R.X, fY, fSize, fSize);
                    else G.FillRectangle(oBrush, R.X, fY, fSize, fSize);
                }
            }
        }

        private static void DrawChar(Graphics G, RectangleF R, char C, LEDTypeEnum DigitType, Color TheColor, Font FontDigitFont)
        {
            bool bNarrow = R.Width < R.Height / 3;
            using (var oBrush = new SolidBrush(TheColor))
            {
                if (bNarrow)
                {
                    // A narrow place can only show a "1": one bar or one column of dots.
                    if (C != '1') return;
                    if (DigitType == LEDTypeEnum.Dots59) DrawDots(G, oBrush, R, "#|#|#|#|#|#|#|#|#", 1);
                    else DrawSegments(G, oBrush, R, 6, R.Width);
                    return;
                }
                if (DigitType == LEDTypeEnum.Dots59)
                {
                    if (m_oDots.TryGetValue(C, out string sDots)) { DrawDots(G, oBrush, R, sDots, 5); return; }
                }
                else if (m_oSegments.TryGetValue(C, out int iSegments))
                {
                    float fThickness = R.Height / (DigitType == LEDTypeEnum.SegmentsThicker ? 6f : 9f);
                    DrawSegments(G, oBrush, R, iSegments, fThickness);
                    return;
                }
                // Characters without a segment or dot pattern are written in the digit font, as high as the digit.
                if (FontDigitFont == null) return;
                using (var oFont = new Font(FontDigitFont.FontFamily, R.Height * 0.8f, FontDigitFont.Style, GraphicsUnit.Pixel))
                using (var oFormat = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                {
                    G.DrawString(C.ToString(), oFont, oBrush, R, oFormat);
                }
            }
        }

        private static void DrawDots(Graphics G, Brush TheBrush, RectangleF R, string Pattern, int Columns)
        {
            string[] aRows = Pattern.Split('|');
            float fPitch = R.Height / 9f;
            float fDot = fPitch * 0.8f;
            float fLeft = R.X + (R.Width - Columns * fPitch) / 2;
            for (int iRow = 0; iRow < aRows.Length; iRow++)
                for (int iCol = 0; iCol < aRows[iRow].Length; iCol++)
                    if (aRows[iRow][iCol] == '#')
                        G.FillEllipse(TheBrush, fLeft + iCol * fPitch + (fPitch - fDot) / 2, R.Y + iRow * fPitch + (fPitch - fDot) / 2, fDot, fDot);
        }

        private static void DrawSegments(Graphics G, Brush TheBrush, RectangleF R, int Segments, float Thickness)
        {
            float fHalf = Math.Min(Thickness, R.Width) / 2;
            float fL = R.X + fHalf, fR = R.Right - fHalf;
            float fT = R.Y + fHalf, fM = R.Y + R.Height / 2, fB = R.Bottom - fHalf;
            var aEnds = new[]
            {
                new[] {fL, fT, fR, fT}, new[] {fR, fT, fR, fM}, new[] {fR, fM, fR, fB}, new[] {fL, fB, fR, fB},
                new[] {fL, fM, fL, fB}, new[] {fL, fT, fL, fM}, new[] {fL, fM, fR, fM}
            };
            for (int i = 0; i < 7; i++)
                if ((Segments & (1 << i)) != 0)
                    G.FillPolygon(TheBrush, Segment(aEnds[i][0], aEnds[i][1], aEnds[i][2], aEnds[i][3], fHalf));
        }

        /// <summary>A segment from one end to the other with pointed ends and a small gap at each end.</summary>
        private static PointF[] Segment(float X1, float Y1, float X2, float Y2, float Half)
        {
            float fLength = (float)Math.Sqrt((X2 - X1) * (X2 - X1) + (Y2 - Y1) * (Y2 - Y1));
            float fDx = (X2 - X1) / fLength, fDy = (Y2 - Y1) / fLength;
            float fNx = -fDy * Half, fNy = fDx * Half;
            float fGap = Half * 0.3f;
            var oS = new PointF(X1 + fDx * fGap, Y1 + fDy * fGap);
            var oE = new PointF(X2 - fDx * fGap, Y2 - fDy * fGap);
            return new[]
            {
                oS, new PointF(oS.X + fDx * Half + fNx, oS.Y + fDy * Half + fNy), new PointF(oE.X - fDx * Half + fNx, oE.Y - fDy * Half + fNy),
                oE, new PointF(oE.X - fDx * Half - fNx, oE.Y - fDy * Half - fNy), new PointF(oS.X + fDx * Half - fNx, oS.Y + fDy * Half - fNy)
            };
        }
    }
}
