using System;
using System.Globalization;
using System.Windows.Forms;

namespace GALRARIX.Options
{
    /// <summary>
    /// The number box inside NumberSelect and the time selects: a text box that takes a decimal
    /// between Minimum and Maximum, rounded to DecimalPlaces. Up and Down step by Increment. A
    /// typed number in range is taken at once; leaving the box or pressing Enter puts the shown
    /// text back in line with Value. With CanClear, erasing the text leaves the box empty.
    /// </summary>
    internal class NumberBox : TextBox
    {
        public event EventHandler ValueChanged;

        private decimal m_dValue;
        private decimal m_dMinimum;
        private decimal m_dMaximum = 100;
        private int m_iDecimalPlaces;
        private bool m_bEmpty;
        private bool m_bShowing;
        private bool m_bInitializing;

        public decimal Increment { get; set; } = 1;
        public bool InterceptArrowKeys { get; set; } = true;
        public bool CanClear { get; set; }
        /// <summary>Digits shown before the decimal point, with leading zeros (2 shows 5 as 05).</summary>
        public int IntegerDigits { get; set; } = 1;

        public NumberBox()
        {
            TextAlign = HorizontalAlignment.Right;
            ShowValue();
        }

        public decimal Value
        {
            get { return m_dValue; }
            set { SetValue(value, true); }
        }

        public decimal Minimum
        {
            get { return m_dMinimum; }
            set { m_dMinimum = value; if (m_dMaximum < value) m_dMaximum = value; SetValue(m_dValue, false); }
        }

        public decimal Maximum
        {
            get { return m_dMaximum; }
            set { m_dMaximum = value; if (m_dMinimum > value) m_dMinimum = value; SetValue(m_dValue, false); }
        }

        public int DecimalPlaces
        {
            get { return m_iDecimalPlaces; }
            set { m_iDecimalPlaces = value; SetValue(m_dValue, false); }
        }

        public bool IsEmpty
        {
            get { return m_bEmpty; }
            set
            {
                if (m_bEmpty == value) return;
                m_bEmpty = value;
                ShowValue();
                ValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        /// <summary>While initializing the range is not applied, so the order of the designer's
        /// assignments does not matter; EndInit applies it.</summary>
        public void BeginInit()
        {
            m_bInitializing = true;
        }

        public void EndInit()
        {
            m_bInitializing = false;
            SetValue(m_dValue, false);
        }

        public decimal Constrain(decimal TheValue)
        {
            if (m_bInitializing) return TheValue;
            TheValue = Math.Round(TheValue, m_iDecimalPlaces);
            if (TheValue < m_dMinimum) return m_dMinimum;
            if (TheValue > m_dMaximum) return m_dMaximum;
            return TheValue;
        }

        /// <summary>Setting a value also ends the empty state.</summary>
        private void SetValue(decimal NewValue, bool EndsEmpty)
        {
            bool Changed;

            NewValue = Constrain(NewValue);
            Changed = NewValue != m_dValue || (EndsEmpty && m_bEmpty);
            m_dValue = NewValue;
            if (EndsEmpty) m_bEmpty = false;
            ShowValue();
            if (Changed) ValueChanged?.Invoke(this, EventArgs.Empty);
        }

        internal void ShowValue()
        {
            m_bShowing = true;
            Text = m_bEmpty ? "" : m_dValue.ToString(new string('0', IntegerDigits) + (m_iDecimalPlaces > 0 ? "." + new string('0', m_iDecimalPlaces) : ""), CultureInfo.CurrentCulture);
            m_bShowing = false;
        }

        /// <summary>Takes what was typed; returns false when the text is no number in range.</summary>
        private bool TakeText()
        {
            decimal Typed;

            if (Text.Trim().Length == 0)
            {
                if (!CanClear) return false;
                if (!m_bEmpty) { m_bEmpty = true; ValueChanged?.Invoke(this, EventArgs.Empty); }
                return true;
            }
            if (!decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, out Typed)) return false;
            if (Constrain(Typed) != Typed) return false;
            if (Typed != m_dValue || m_bEmpty)
            {
                m_dValue = Typed;
                m_bEmpty = false;
                ValueChanged?.Invoke(this, EventArgs.Empty);
            }
            return true;
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (!m_bShowing && !ReadOnly) TakeText();
        }

        protected override void OnLeave(EventArgs e)
        {
            if (!ReadOnly && !TakeText()) SetValue(ParseOrCurrent(), true);
            ShowValue();
            base.OnLeave(e);
        }

        private decimal ParseOrCurrent()
        {
            decimal Typed;
            return decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, out Typed) ? Typed : m_dValue;
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.Handled || ReadOnly) return;
            if (InterceptArrowKeys && (e.KeyCode == Keys.Up || e.KeyCode == Keys.Down))
            {
                SetValue(m_dValue + (e.KeyCode == Keys.Up ? Increment : -Increment), true);
                e.Handled = true;
            }
            else if (e.KeyCode == Keys.Enter)
            {
                if (!TakeText()) SetValue(ParseOrCurrent(), true);
                ShowValue();
            }
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            string DecimalSeparator = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator;
            if (char.IsControl(e.KeyChar) || char.IsDigit(e.KeyChar)) return;
            if (m_iDecimalPlaces > 0 && DecimalSeparator.IndexOf(e.KeyChar) >= 0) return;
            if (m_dMinimum < 0 && e.KeyChar == '-') return;
            e.Handled = true;
        }
    }
}
