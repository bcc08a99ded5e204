/*
 * Wraps a NumberBox and an optional clear button in one control, passing almost every property
 * straight to the box. The box does the range checks, rounding, typing and empty state; this
 * control adds the button, the text form of the value, and designer initialization. ValueChanged
 * of the box is re-raised with this control as sender. The layout uses the box's preferred height
 * and the set widths, not the control size.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace GALRARIX.Options
{
    /// <summary>
    /// A number box with an optional clear button. Value stays between Minimum and Maximum; with
    /// CanClear the box can also be empty (IsEmpty), which is distinct from 0. Setting Value ends
    /// the empty state. ValueChanged is raised for a new value and for a change of IsEmpty.
    /// </summary>
    public class NumberSelect : UserControl, ISupportInitialize
    {
        public event EventHandler ValueChanged;

        private NumberBox m_oBox = new NumberBox();
        private EditorButton m_oClear = new EditorButton();
        private int m_iBoxWidth = 50;
        private int m_iButtonWidth = 20;
        private bool m_bButtonWidthAutoSize;

        public NumberSelect()
        {
            // Re-raises both value changes and IsEmpty changes from the box, so handlers cannot
            // tell the two apart by the event alone.
            m_oBox.ValueChanged += (s, e) => ValueChanged?.Invoke(this, EventArgs.Empty);
            m_oClear.Caption = "Clear";
            // The button starts hidden; ShowClearButton makes it visible.
            m_oClear.Visible = false;
            // The click does nothing unless CanClear is set, so a shown button cannot empty a box
            // that must hold a number.
            m_oClear.Click += (s, e) => { if (CanClear) IsEmpty = true; };
            Controls.AddRange(new Control[] { m_oBox, m_oClear });
            LayoutParts();
        }

        public decimal Value
        {
            get { return m_oBox.Value; }
            set { m_oBox.Value = value; }
        }

        /// <summary>The text shown; an empty string means the box is empty.</summary>
        public string ValueString
        {
            // Formats with the fixed-point pattern and the box's decimal places, so 5 with
            // DecimalPlaces 2 gives 5.00 with the current culture's separator.
            get { return m_oBox.IsEmpty ? "" : m_oBox.Value.ToString("F" + m_oBox.DecimalPlaces, CultureInfo.CurrentCulture); }
            set
            {
                // Null or an empty string empties the box; any other text is parsed in the current
                // culture, which throws when it is no number, and then goes through Value, so it
                // is constrained and ends the empty state.
                if (string.IsNullOrEmpty(value)) IsEmpty = true;
                else Value = decimal.Parse(value, CultureInfo.CurrentCulture);
            }
        }

        public bool IsEmpty
        {
            get { return m_oBox.IsEmpty; }
            set { m_oBox.IsEmpty = value; }
        }

        public decimal Minimum
        {
            get { return m_oBox.Minimum; }
            set { m_oBox.Minimum = value; }
        }

        public decimal Maximum
        {
            get { return m_oBox.Maximum; }
            set { m_oBox.Maximum = value; }
        }

        public decimal Increment
        {
            get { return m_oBox.Increment; }
            set { m_oBox.Increment = value; }
        }

        public int DecimalPlaces
        {
            get { return m_oBox.DecimalPlaces; }
            set { m_oBox.DecimalPlaces = value; }
        }

        public bool InterceptArrowKeys
        {
            get { return m_oBox.InterceptArrowKeys; }
            set { m_oBox.InterceptArrowKeys = value; }
        }

        public bool ReadOnly
        {
            get { return m_oBox.ReadOnly; }
            set { m_oBox.ReadOnly = value; }
        }

        public HorizontalAlignment TextAlign
        {
            get { return m_oBox.TextAlign; }
            set { m_oBox.TextAlign = value; }
        }

        public Font BoxFont
        {
            get { return m_oBox.Font; }
            // The box's preferred height depends on its font, so both parts are laid out again.
            set { m_oBox.Font = value; LayoutParts(); }
        }

        public int BoxWidth
        {
            get { return m_iBoxWidth; }
            set { m_iBoxWidth = value; LayoutParts(); }
        }

        /// <summary>Whether the operator may leave the box empty.</summary>
        public bool CanClear
        {
            get { return m_oBox.CanClear; }
            set { m_oBox.CanClear = value; }
        }

        public bool ShowClearButton
        {
            get { return m_oClear.Visible; }
            // Layout runs even when hiding the button, so its place stays correct for the next
            // time it is shown.
            set { m_oClear.Visible = value; LayoutParts(); }
        }

        public int ButtonWidth
        {
            get { return m_iButtonWidth; }
            set { m_iButtonWidth = value; LayoutParts(); }
        }

        /// <summary>When set, the clear button is as wide as its text needs.</summary>
        public bool ButtonWidthAutoSize
        {
            get { return m_bButtonWidthAutoSize; }
            set { m_bButtonWidthAutoSize = value; LayoutParts(); }
        }

        public void BeginInit()
        {
            // Until EndInit the box leaves Value unconstrained, so Minimum, Maximum and Value may
            // be set in any order.
            m_oBox.BeginInit();
        }

        public void EndInit()
        {
            // Applies the range and rounding to the value set during initialization.
            m_oBox.EndInit();
        }

        private void LayoutParts()
        {
            // With auto size the button is never narrower than ButtonWidth; a caption 30 pixels
            // wide needs 38, so a ButtonWidth of 20 becomes 38.
            int ButtonWidth = m_bButtonWidthAutoSize ? Math.Max(m_iButtonWidth, m_oClear.CaptionWidth) : m_iButtonWidth;
            m_oBox.SetBounds(0, 0, m_iBoxWidth, m_oBox.PreferredHeight);
            // The button sits 2 pixels right of the box and takes the box's height.
            m_oClear.SetBounds(m_iBoxWidth + 2, 0, ButtonWidth, m_oBox.PreferredHeight);
        }
    }
}
