/*
 * Shows the allowed digit types in a drop-down list, each drawn as a small sample 8 next to its
 * name, and reports the chosen type through DigitTypeSettingChanged. FillBox rebuilds the list
 * from m_oAllowedDigitTypes and keeps the current choice if it is still allowed, otherwise it
 * picks the first entry. LayoutParts sets the item height from DigitSize and the space left under
 * the label, and Box_DrawItem sizes each sample from that item height. Resizing and changing
 * BoxWidth or DigitSize run the layout again.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.LED;

namespace GALRARIX.Options
{
    /// <summary>
    /// A labelled list of the allowed digit types. Each entry shows a sample digit drawn in that
    /// type, as high as the control leaves room for below the label, up to DigitSize pixels.
    /// </summary>
    public class DigitTypeSelect : UserControl
    {
        public event EventHandler DigitTypeSettingChanged;

        private Label m_oLabel = new Label();
        private ComboBox m_oBox = new ComboBox();
        /// <summary>
        /// Starts with every value of LEDTypeEnum, in declaration order.
        /// </summary>
        private LEDTypeEnum[] m_oAllowedDigitTypes = (LEDTypeEnum[])Enum.GetValues(typeof(LEDTypeEnum));
        private long m_lBoxWidth = 120;
        private long m_lDigitSize = 45;

        public DigitTypeSelect()
        {
            // DropDownList lets the operator pick only listed types and never type text, so
            // SelectedItem is always an LEDTypeEnum or null.
            m_oBox.DropDownStyle = ComboBoxStyle.DropDownList;
            // Every item gets ItemHeight pixels and is painted by Box_DrawItem rather than as
            // plain text.
            m_oBox.DrawMode = DrawMode.OwnerDrawFixed;
            m_oBox.DrawItem += Box_DrawItem;
            // Forwards the change with this control, not the inner box, as sender.
            m_oBox.SelectedIndexChanged += (s, e) => DigitTypeSettingChanged?.Invoke(this, EventArgs.Empty);
            Controls.AddRange(new Control[] { m_oLabel, m_oBox });
            Size = new Size(158, 55);
            // The box must be filled before it is laid out, so the first layout already measures
            // real items.
            FillBox(LEDTypeEnum.Segments);
            LayoutParts();
        }

        public LEDTypeEnum[] AllowedDigitTypes
        {
            get { return m_oAllowedDigitTypes; }
            // Refills the list but keeps the current setting when the new array still holds it.
            set { m_oAllowedDigitTypes = value; FillBox(DigitTypeSetting); }
        }

        public LEDTypeEnum DigitTypeSetting
        {
            // An empty selection reads as Segments, so the getter never returns a value outside
            // the enum.
            get { return m_oBox.SelectedItem == null ? LEDTypeEnum.Segments : (LEDTypeEnum)m_oBox.SelectedItem; }
            set { m_oBox.SelectedItem = value; }
        }

        public string DigitTypeLabel
        {
            get { return m_oLabel.Text; }
            set { m_oLabel.Text = value; }
        }

        public long BoxWidth
        {
            get { return m_lBoxWidth; }
            set { m_lBoxWidth = value; LayoutParts(); }
        }

        public long DigitSize
        {
            get { return m_lDigitSize; }
            set { m_lDigitSize = value; LayoutParts(); }
        }

        private void FillBox(LEDTypeEnum Selected)
        {
            m_oBox.Items.Clear();
            foreach (LEDTypeEnum DigitType in m_oAllowedDigitTypes) m_oBox.Items.Add(DigitType);
            m_oBox.SelectedItem = Selected;
            // The requested type is not in the allowed list, so the first allowed type is chosen;
            // an empty list leaves no selection.
            if (m_oBox.SelectedIndex < 0 && m_oBox.Items.Count > 0) m_oBox.SelectedIndex = 0;
        }

        private void Box_DrawItem(object sender, DrawItemEventArgs e)
        {
            LEDTypeEnum DigitType;
            Rectangle Sample;

            e.DrawBackground();
            // An index below 0 has no item, so only the background is painted.
            if (e.Index < 0) return;
            DigitType = (LEDTypeEnum)m_oBox.Items[e.Index];
            int Height = e.Bounds.Height - 4;
            // The sample keeps a 3:5 shape inside a 2 pixel margin; with ItemHeight 38 it is 34
            // high and 20 wide, placed 3 pixels in and 2 down.
            Sample = new Rectangle(e.Bounds.X + 3, e.Bounds.Y + (e.Bounds.Height - Height) / 2, Height * 3 / 5, Height);
            DrawSampleDigit(e.Graphics, Sample, DigitType, e.ForeColor);
            // The type name starts 4 pixels right of the sample and fills the rest of the item.
            TextRenderer.DrawText(e.Graphics, DigitType.ToString(), e.Font,
                new Rectangle(Sample.Right + 4, e.Bounds.Y, e.Bounds.Right - Sample.Right - 4, e.Bounds.Height),
                e.ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.SingleLine);
        }

        /// <summary>Draws an 8: seven strokes for the segment types, a 5 by 9 dot grid for Dots59.</summary>
        private static void DrawSampleDigit(Graphics g, Rectangle r, LEDTypeEnum DigitType, Color Colour)
        {
            if (DigitType == LEDTypeEnum.Dots59)
            {
                // Step fits 5 columns and 9 rows inside r; for a 20 by 34 sample it is min(4,
                // 3.78) = 3.78.
                float Step = Math.Min(r.Width / 5f, r.Height / 9f);
                using (Brush Dot = new SolidBrush(Colour))
                {
                    for (int Row = 0; Row < 9; Row++)
                    {
                        for (int Col = 0; Col < 5; Col++)
                        {
                            bool Edge = Col == 0 || Col == 4;
                            bool Bar = Row == 0 || Row == 4 || Row == 8;
                            // Draws a dot only where exactly one of edge column or bar row holds:
                            // the corners and the inner cells stay empty, which leaves an 8.
                            if (Edge == Bar) continue;
                            // Dots are 0.8 of a step wide, so neighbours keep a gap.
                            g.FillEllipse(Dot, r.X + Col * Step, r.Y + Row * Step, Step * 0.8f, Step * 0.8f);
                        }
                    }
                }
                return;
            }
            // SegmentsThicker uses twice the stroke of the other segment types; a 34 pixel sample
            // gives about 4.9 against 2.4, never below 2 or 1.
            float Width = DigitType == LEDTypeEnum.SegmentsThicker ? Math.Max(r.Height / 7f, 2f) : Math.Max(r.Height / 14f, 1f);
            int MidY = r.Y + r.Height / 2;
            using (Pen Segment = new Pen(Colour, Width))
            {
                // Top, middle and bottom bars, then both full-height sides, make the 8.
                g.DrawLine(Segment, r.Left, r.Top, r.Right, r.Top);
                g.DrawLine(Segment, r.Left, MidY, r.Right, MidY);
                g.DrawLine(Segment, r.Left, r.Bottom, r.Right, r.Bottom);
                g.DrawLine(Segment, r.Left, r.Top, r.Left, r.Bottom);
                g.DrawLine(Segment, r.Right, r.Top, r.Right, r.Bottom);
            }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            // The item height depends on the control height, so a resize lays the parts out again.
            LayoutParts();
        }

        private void LayoutParts()
        {
            int LabelHeight = m_oLabel.Font.Height + 2;
            m_oLabel.SetBounds(0, 0, Width, LabelHeight);
            // With a font height of 13 the label takes 15; a 55 pixel control leaves 55 - 15 - 6 =
            // 34, below the DigitSize of 45, so ItemHeight is 34 + 4 = 38, but never less than the
            // box font height.
            m_oBox.ItemHeight = Math.Max(Math.Min((int)m_lDigitSize, Height - LabelHeight - 6) + 4, m_oBox.Font.Height);
            // Only the width is set here; the box keeps its own height, which follows ItemHeight.
            m_oBox.SetBounds(0, LabelHeight, (int)m_lBoxWidth, m_oBox.Height);
        }
    }
}
