using System;
using System.Collections.Generic;
using System.Windows.Forms;
using GALRARIX.LED;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.StringComponents;

namespace GALRARIX.NumberComponents
{
    /// <summary>
    /// Shows the text of Source on its LEDNumbers and sends keys typed on them to Controller: digits
    /// set the value (each digit is added on the right; past MaxValue the entry starts again), Up/Down
    /// change it by one, minus negates it when NegativeAllowed, and ClearKey clears it. Entry stays
    /// within MinValue..MaxValue (-MaxValue..MaxValue when NegativeAllowed); MaxValue is that of the
    /// first LED until set. Without a Controller keys do nothing.
    /// </summary>
    public class NumberHandler : IDisposable
    {
        private readonly bool m_bEmptyAllowed;
        private readonly bool m_bLeadingZeros;
        private readonly List<LEDNumber> m_oLEDs = new List<LEDNumber>();
        private IStringSource m_oSource;
        private INumberController m_oController;
        private Keys m_lClearKey = Keys.Delete;
        private long m_lMinValue;
        private long? m_lMaxValue;
        private bool m_bNegativeAllowed;
        /// <summary>The digits typed since the LED got focus or since the last other key.</summary>
        private string m_sEntry = "";

        public NumberHandler(LEDNumber TheLED) : this(true)
        {
            AddLEDNumber(ref TheLED);
        }

        /// <param name="EmptyAllowed">The clear key empties the value; otherwise it sets MinValue.</param>
        /// <param name="LeadingZeros">The LEDs show a number with every digit of their MaxValue, padded with zeros.</param>
        public NumberHandler(bool EmptyAllowed, bool LeadingZeros = false)
        {
            m_bEmptyAllowed = EmptyAllowed;
            m_bLeadingZeros = LeadingZeros;
        }

        public IStringSource Source
        {
            get => m_oSource;
            set
            {
                if (m_oSource != null) m_oSource.DataChanged -= Source_DataChanged;
                m_oSource = value;
                if (m_oSource != null) m_oSource.DataChanged += Source_DataChanged;
                ShowSource();
            }
        }

        public INumberController Controller { get => m_oController; set => m_oController = value; }
        public Keys ClearKey { get => m_lClearKey; set => m_lClearKey = value; }
        public long MinValue { get => m_lMinValue; set => m_lMinValue = value; }
        public long MaxValue { get => m_lMaxValue ?? (m_oLEDs.Count > 0 ? m_oLEDs[0].MaxValue : long.MaxValue); set => m_lMaxValue = value; }
        public bool NegativeAllowed { get => m_bNegativeAllowed; set => m_bNegativeAllowed = value; }

        public void AddLEDNumber(ref LEDNumber TheLED)
        {
            m_oLEDs.Add(TheLED);
            TheLED.KeyDown += LED_KeyDown;
            TheLED.Enter += LED_Enter;
            ShowSource();
        }

        public void Dispose()
        {
            if (m_oSource != null) m_oSource.DataChanged -= Source_DataChanged;
            m_oSource = null;
            foreach (LEDNumber oLED in m_oLEDs)
            {
                oLED.KeyDown -= LED_KeyDown;
                oLED.Enter -= LED_Enter;
            }
            m_oLEDs.Clear();
        }

        private void Source_DataChanged(ISourceGeneric<string> sender, string NewData) => ShowSource();

        private void ShowSource()
        {
            string sText = m_oSource?.Data ?? "";
            foreach (LEDNumber oLED in m_oLEDs)
            {
                bool bPad = m_bLeadingZeros && sText.Length > 0 && char.IsDigit(sText[0]);
                oLED.Text = bPad ? sText.PadLeft(oLED.MaxValue.ToString().Length, '0') : sText;
            }
        }

        private long LowerLimit => m_bNegativeAllowed ? Math.Min(m_lMinValue, -MaxValue) : m_lMinValue;

        private void LED_Enter(object sender, EventArgs e) => m_sEntry = "";

        private void LED_KeyDown(object sender, KeyEventArgs e)
        {
            if (m_oController == null) return;
            int iDigit = DigitOfKey(e.KeyCode);
            if (iDigit >= 0)
            {
                string sEntry = m_sEntry + iDigit;
                if (long.Parse(sEntry) > MaxValue) sEntry = iDigit.ToString();
                m_sEntry = sEntry;
                if (long.Parse(sEntry) >= LowerLimit) m_oController.SetValue(long.Parse(sEntry));
                return;
            }

            m_sEntry = "";
            bool bShown = long.TryParse(m_oSource?.Data, out long lShown);
            if (e.KeyCode == m_lClearKey)
            {
                if (m_bEmptyAllowed) m_oController.ClearValue();
                else m_oController.SetValue(m_lMinValue);
            }
            else if (e.KeyCode == Keys.Up || e.KeyCode == Keys.Down)
            {
                long lStep = e.KeyCode == Keys.Up ? 1 : -1;
                if (!bShown || (lShown + lStep >= LowerLimit && lShown + lStep <= MaxValue)) m_oController.ChangeValue(lStep);
            }
            else if ((e.KeyCode == Keys.OemMinus || e.KeyCode == Keys.Subtract) && m_bNegativeAllowed && bShown)
            {
                m_oController.SetValue(-lShown);
            }
        }

        internal static int DigitOfKey(Keys Key)
        {
            if (Key >= Keys.D0 && Key <= Keys.D9) return Key - Keys.D0;
            if (Key >= Keys.NumPad0 && Key <= Keys.NumPad9) return Key - Keys.NumPad0;
            return -1;
        }
    }
}
