/*
 * Lets the user pick a colour. The label spans the top, and below it a swatch showing
 * SelectedColor sits beside a Change button. Clicking either one opens the colour dialog, and a
 * confirmed pick sets SelectedColor, which repaints the swatch and raises SelectedColorChanged. An
 * empty colour is shown as a transparent swatch.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Options
{
    /// <summary>
    /// A labelled colour swatch with a button that opens a colour dialog; the colour picked there
    /// becomes SelectedColor.
    /// </summary>
    public class ColorSelect : UserControl
    {
        public event EventHandler SelectedColorChanged;

        private Label m_oLabel = new Label();
        private Panel m_oSwatch = new Panel();
        private Button m_oChange = new Button();
        private Color m_oSelectedColor = Color.Empty;

        public ColorSelect()
        {
            m_oLabel.AutoSize = false;
            m_oSwatch.BorderStyle = BorderStyle.FixedSingle;
            m_oSwatch.BackColor = Color.Transparent;
            m_oSwatch.Click += (s, e) => PickColor();
            m_oChange.Text = "Change";
            m_oChange.Click += (s, e) => PickColor();
            Controls.AddRange(new Control[] { m_oLabel, m_oSwatch, m_oChange });
            Size = new Size(107, 39);
            LayoutParts();
        }

        public Color SelectedColor
        {
            get { return m_oSelectedColor; }
            set
            {
                // Only a real change updates the swatch and raises the event, so setting the same
                // colour again is silent.
                if (m_oSelectedColor == value) return;
                m_oSelectedColor = value;
                m_oSwatch.BackColor = value.IsEmpty ? Color.Transparent : value;
                SelectedColorChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public string ColorLabel
        {
            get { return m_oLabel.Text; }
            set { m_oLabel.Text = value; }
        }

        public string ChangeButtonText
        {
            get { return m_oChange.Text; }
            set { m_oChange.Text = value; }
        }

        private void PickColor()
        {
            using (ColorDialog Dialog = new ColorDialog())
            {
                Dialog.FullOpen = true;
                // An empty colour leaves the dialog at its own starting colour, and cancelling
                // keeps the current selection.
                if (!m_oSelectedColor.IsEmpty) Dialog.Color = m_oSelectedColor;
                if (Dialog.ShowDialog(FindForm()) == DialogResult.OK) SelectedColor = Dialog.Color;
            }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            LayoutParts();
        }

        private void LayoutParts()
        {
            // For example, at the default 107 by 39 size with a font 13 pixels high: the label is
            // 15 high and the row 24 high. The button is min(60, 53) = 53 wide at x 54, and the
            // swatch is 107 - 53 - 3 = 51 wide, leaving a 3-pixel gap before the button.
            int LabelHeight = Font.Height + 2;
            // Clamping at zero keeps the row height from going negative when the control is
            // shorter than the label.
            int RowHeight = Math.Max(Height - LabelHeight, 0);
            int ButtonWidth = Math.Min(60, Width / 2);
            m_oLabel.SetBounds(0, 0, Width, LabelHeight);
            m_oSwatch.SetBounds(0, LabelHeight, Width - ButtonWidth - 3, RowHeight);
            m_oChange.SetBounds(Width - ButtonWidth, LabelHeight, ButtonWidth, RowHeight);
        }
    }
}
