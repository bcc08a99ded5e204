/*
 * Checks the LED display controls from the outside: the text an LEDNumber or LEDTime shows after
 * alignment and cutting, the natural size LEDPainter.NaturalSize gives for their cells, and
 * whether drawing lights any pixels. Every control is disposed through a using block, since each
 * one is a WinForms control.
 */
using System.Drawing;
using GALRARIX.LED;
using Xunit;

namespace GALRARIX.Tests.LED
{
    public class LEDDisplayTests
    {
        /// <summary>
        /// MaxValue sets how many digits are shown. 99 gives two and 9999 gives four. Short text is
        /// padded on the left, so "5" becomes " 5", and long text keeps only its rightmost digits,
        /// so "12345" becomes "2345". A minus sign takes a digit place.
        /// </summary>
        [Theory]
        [InlineData(99L, "5", " 5")]
        [InlineData(99L, "", "  ")]
        [InlineData(199L, "188", "188")]
        [InlineData(9999L, "12345", "2345")]
        [InlineData(99L, "-7", "-7")]
        public void NumberShowsTextRightAlignedInTheDigitsOfMaxValue(long MaxValue, string Text, string Shown)
        {
            using (var oLed = new LEDNumber { MaxValue = MaxValue, Text = Text })
                Assert.Equal(Shown, oLed.DisplayedText);
        }

        /// <summary>
        /// Parts of {99, 99} make two fields of two digits. The cases show a short first field
        /// padded ("1:05" becomes " 1:05"), a single value placed in the last place ("7" becomes "
        /// 7"), and an extra leading part dropped ("1:02:03" becomes "02:03").
        /// </summary>
        [Theory]
        [InlineData("23:45", "23:45")]
        [InlineData("1:05", " 1:05")]
        [InlineData("59.9", "59.9 ")]
        [InlineData("7", "    7")]
        [InlineData("", "     ")]
        [InlineData("1:02:03", "02:03")]
        public void TimeSplitsTextIntoParts(string Text, string Shown)
        {
            using (var oLed = new LEDTime { Parts = new long[] { 99, 99 }, Text = Text })
                Assert.Equal(Shown, oLed.DisplayedText);
        }

        /// <summary>The designer sizes follow from FontSize, paddings, spacing and the digits.</summary>
        [Theory]
        [InlineData(29, 6, 4, 7, 9999L, 97, 37)]
        [InlineData(115, 5, 5, 10, 199L, 171, 125)]
        [InlineData(67, 6, 5, 15, 199L, 124, 77)]
        [InlineData(29, 6, 4, 7, 199L, 62, 37)]
        public void NumberLayoutMatchesDesignerSize(int FontSize, int PaddingHoriz, int PaddingVertical, int Spacing, long MaxValue, int Width, int Height)
        {
            // The expected sizes come from the designer. The second and fourth cases differ only
            // in MaxValue: 9999 gives a width of 97 and 199 gives 62, so the layout depends on the
            // digit count.
            using (var oLed = new LEDNumber { FontSize = FontSize, PaddingHoriz = PaddingHoriz, PaddingVertical = PaddingVertical, Spacing = Spacing, MaxValue = MaxValue })
                Assert.Equal(new Size(Width, Height), LEDPainter.NaturalSize(oLed.GetCells(), FontSize, PaddingHoriz, PaddingVertical));
        }

        /// <summary>
        /// Only the width is compared, and vertical padding is passed as 0. The text "99:59" fixes
        /// the cells, so the width depends on the size, padding and spacing arguments.
        /// </summary>
        [Theory]
        [InlineData(125, 5, 10, 10, 340)]
        [InlineData(29, 6, 5, 5, 99)]
        [InlineData(90, 9, 13, 15, 284)]
        [InlineData(82, 5, 10, 10, 243)]
        public void TimeLayoutMatchesDesignerWidth(int FontSize, int PaddingHoriz, int PaddingSeparator, int Spacing, int Width)
        {
            using (var oLed = new LEDTime { FontSize = FontSize, PaddingHoriz = PaddingHoriz, PaddingSeparator = PaddingSeparator, Spacing = Spacing, Text = "99:59" })
                Assert.Equal(Width, LEDPainter.NaturalSize(oLed.GetCells(), FontSize, PaddingHoriz, 0).Width);
        }

        [Theory]
        [InlineData(LEDTypeEnum.Segments)]
        [InlineData(LEDTypeEnum.SegmentsThicker)]
        [InlineData(LEDTypeEnum.Dots59)]
        public void EightIsLitAndEmptyIsDark(LEDTypeEnum DigitType)
        {
            // Zero padding and a 50x90 control let one digit at FontSize 90 fill most of the
            // bitmap. Red on black lets LitPixels tell lit segments from the background. Empty
            // text must draw no lit pixel at all, so unlit segments never reach red above 128.
            using (var oLed = new LEDNumber { DigitType = DigitType, MaxValue = 9, FontSize = 90, PaddingHoriz = 0, PaddingVertical = 0, Size = new Size(50, 90), ForeColor = Color.Red, BackColor = Color.Black })
            {
                oLed.Text = "8";
                Assert.True(LitPixels(oLed) > 200);
                oLed.Text = "";
                Assert.Equal(0, LitPixels(oLed));
            }
        }

        /// <summary>
        /// Counts the pixels whose red channel is above 128 after the control renders itself
        /// through DrawToBitmap. With a black background, only foreground drawing is counted.
        /// </summary>
        private static int LitPixels(LEDNumber Led)
        {
            int iLit = 0;
            using (var oBitmap = new Bitmap(Led.Width, Led.Height))
            {
                Led.DrawToBitmap(oBitmap, new Rectangle(0, 0, Led.Width, Led.Height));
                for (int x = 0; x < oBitmap.Width; x++)
                    for (int y = 0; y < oBitmap.Height; y++)
                        if (oBitmap.GetPixel(x, y).R > 128) iLit++;
            }
            return iLit;
        }
    }
}
