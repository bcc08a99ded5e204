/*
 * Shows a FontOption's font as read-only text and lets a FontDialog pick a new one. Setting
 * Options moves the ValueChanged handler from the old option to the new one and refreshes the
 * text. That handler also refreshes it when the option is changed elsewhere. The Change button
 * writes the picked font into the option, and the handler then shows it. LayoutParts puts the
 * label on one row and the box and button beneath, and runs again on resize and on a BoxWidth
 * change.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.OptionsModular;

namespace GALRARIX.OptionsModularUI
{
    /// <summary>
    /// A labelled font name with a button that opens a font dialog. It edits its FontOption
    /// directly and follows changes made to the option elsewhere (a reset).
    /// </summary>
    public class FontSelect : UserControl
    {
        private Label m_oLabel = new Label();
        private TextBox m_oBox = new TextBox();
        private Button m_oChange = new Button();
        private FontOption m_oOptions;
        /// <summary>
        /// Width in pixels of the read-only box; the button takes the rest of the row.
        /// </summary>
        private int m_iBoxWidth = 175;

        public FontSelect()
        {
            // The box only displays; the font changes through the dialog alone.
            m_oBox.ReadOnly = true;
            m_oChange.Text = "Change";
            m_oChange.Click += (s, e) => PickFont();
            Controls.AddRange(new Control[] { m_oLabel, m_oBox, m_oChange });
            Size = new Size(238, 39);
            LayoutParts();
        }

        public FontOption Options
        {
            get { return m_oOptions; }
            set
            {
                // The old option is unhooked before the new one is hooked, so a replaced option no
                // longer updates this control. Null just unhooks and empties the box.
                if (m_oOptions != null) m_oOptions.ValueChanged -= m_oOptions_ValueChanged;
                m_oOptions = value;
                if (m_oOptions != null) m_oOptions.ValueChanged += m_oOptions_ValueChanged;
                ShowFont();
            }
        }

        public string FontLabel
        {
            get { return m_oLabel.Text; }
            set { m_oLabel.Text = value; }
        }

        public int BoxWidth
        {
            get { return m_iBoxWidth; }
            set { m_iBoxWidth = value; LayoutParts(); }
        }

        public string ChangeButtonText
        {
            get { return m_oChange.Text; }
            set { m_oChange.Text = value; }
        }

        private void m_oOptions_ValueChanged(BaseOptionValue<Font> sender, Font NewValue)
        {
            ShowFont();
        }

        private void ShowFont()
        {
            Font TheFont = m_oOptions == null ? null : m_oOptions.Value;
            // Example: Arial at 12 pt, bold, reads "Arial, 12pt, Bold"; a regular style adds
            // nothing after the size. No option or a null font gives empty text.
            m_oBox.Text = TheFont == null ? "" : TheFont.Name + ", " + TheFont.SizeInPoints + "pt" + (TheFont.Style == FontStyle.Regular ? "" : ", " + TheFont.Style);
        }

        private void PickFont()
        {
            // With no option the button does nothing.
            if (m_oOptions == null) return;
            using (FontDialog Dialog = new FontDialog())
            {
                // The dialog opens on the current font; a null font leaves the dialog's own
                // default.
                if (m_oOptions.Value != null) Dialog.Font = m_oOptions.Value;
                // Only OK writes the option; a cancel leaves it as it was.
                if (Dialog.ShowDialog(FindForm()) == DialogResult.OK) m_oOptions.Value = Dialog.Font;
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Unhooks the handler from the option, which can outlive this control.
            if (disposing) Options = null;
            base.Dispose(disposing);
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            LayoutParts();
        }

        private void LayoutParts()
        {
            int LabelHeight = Font.Height + 2;
            m_oLabel.SetBounds(0, 0, Width, LabelHeight);
            // Example: Height 39 and Font.Height 13 give a 15 px label and a 24 px row. With Width
            // 238 and a 175 px box, the button sits at x 178 and is 60 wide. Max keeps sizes from
            // going negative when the control is small.
            int RowHeight = Math.Max(Height - LabelHeight, 0);
            m_oBox.SetBounds(0, LabelHeight, m_iBoxWidth, RowHeight);
            m_oChange.SetBounds(m_iBoxWidth + 3, LabelHeight, Math.Max(Width - m_iBoxWidth - 3, 0), RowHeight);
        }
    }
}
