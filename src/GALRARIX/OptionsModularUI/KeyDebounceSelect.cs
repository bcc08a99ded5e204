/*
 * Shows a label, a number box for milliseconds and a unit label, and keeps the box in step with a
 * KeyDebounceOption's DebounceTime through one OptionBinding. Setting Options disposes the
 * previous binding before making a new one; null leaves none. Dispose clears Options, and
 * LayoutParts runs again on resize.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.Options;

namespace GALRARIX.OptionsModularUI
{
    /// <summary>
    /// Edits a key debouncer's settings: the time in milliseconds during which a new press of the
    /// same key is ignored (0 ignores none). It edits its KeyDebounceOption directly.
    /// </summary>
    public class KeyDebounceSelect : UserControl
    {
        private Label m_oLabel = new Label();
        private NumberSelect m_oTime = new NumberSelect();
        private Label m_oUnit = new Label();
        private KeyDebounceOption m_oOptions;
        /// <summary>
        /// The single live binding, or null when no options are set.
        /// </summary>
        private OptionBinding<int> m_oBinding;

        public KeyDebounceSelect()
        {
            m_oLabel.Text = "Ignore a repeated key press within:";
            // Accepts 0 to 1000 ms in steps of 10.
            m_oTime.Minimum = 0;
            m_oTime.Maximum = 1000;
            m_oTime.Increment = 10;
            m_oTime.BoxWidth = 45;
            m_oUnit.Text = "milliseconds";
            m_oUnit.TextAlign = ContentAlignment.MiddleLeft;
            Controls.AddRange(new Control[] { m_oLabel, m_oTime, m_oUnit });
            Size = new Size(267, 38);
            LayoutParts();
        }

        public KeyDebounceOption Options
        {
            get { return m_oOptions; }
            set
            {
                // Disposing first removes the handlers from the old option and from the number
                // box, so the old option is no longer edited.
                if (m_oBinding != null) m_oBinding.Dispose();
                m_oBinding = null;
                m_oOptions = value;
                if (m_oOptions != null)
                {
                    // The box's value is cast to int when read, and the option's int is written
                    // straight into the box.
                    m_oBinding = new OptionBinding<int>(m_oOptions.DebounceTime, () => (int)m_oTime.Value, v => m_oTime.Value = v,
                        h => m_oTime.ValueChanged += h, h => m_oTime.ValueChanged -= h);
                }
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Undoes the binding so the option no longer holds a handler into this control.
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
            m_oTime.Location = new Point(0, LabelHeight);
            m_oTime.Size = new Size(m_oTime.BoxWidth, 20);
            // Example: BoxWidth 45 and Width 267 put the unit label at x 49, 218 wide, on the same
            // row as the box.
            m_oUnit.SetBounds(m_oTime.BoxWidth + 4, LabelHeight, Math.Max(Width - m_oTime.BoxWidth - 4, 0), 20);
        }
    }
}
