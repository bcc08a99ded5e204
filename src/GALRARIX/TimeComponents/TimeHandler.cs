using System;
using System.Collections.Generic;
using System.Windows.Forms;
using GALRARIX.LED;
using GALRARIX.NumberComponents;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.StringComponents;

namespace GALRARIX.TimeComponents
{
    /// <summary>
    /// Shows the text of Source on its LEDTimes and sends keys typed on them to Controller: digits
    /// shift in from the right as minutes:seconds (1, 12, 1:23, 12:34; a fifth digit starts again)
    /// and set the time, Up/Down change it by UpDownKeyScrollSeconds (a held key repeats at most once
    /// per UpDownKeyScrollPeriodSeconds), Delete/Backspace clear it, and Enter ends a typed entry or,
    /// with none, starts or stops the clock. Without a Controller keys do nothing.
    /// </summary>
    public class TimeHandler : IDisposable
    {
        public enum TimeModeEnum
        {
            /// <summary>The LEDs show minutes and seconds.</summary>
            MinutesSeconds = 0
        }

        public enum TimeChangeUnitEnum
        {
            /// <summary>Typed digits to the left of the seconds are minutes.</summary>
            Minutes = 0
        }

        public enum TimeChangeEntryModeEnum
        {
            /// <summary>Several digits make up one entry.</summary>
            MultiDigit = 0
        }

        public enum UpKeyActionEnum
        {
            Increment = 0
        }

        public enum DownKeyActionEnum
        {
            Decrement = 0
        }

        private const int c_iEntryDigits = 4;

        private readonly List<LEDTime> m_oLEDs = new List<LEDTime>();
        private readonly List<Control> m_oEnterKeyControllers = new List<Control>();
        private IStringSource m_oSource;
        private Clock.ExternalController m_oController;
        private string m_sEntry = "";
        private Keys m_lHeldKey = Keys.None;
        private DateTime m_oLastScroll = DateTime.MinValue;

        public TimeHandler(LEDTime TheLED) : this(TimeModeEnum.MinutesSeconds, TimeChangeUnitEnum.Minutes, TimeChangeEntryModeEnum.MultiDigit)
        {
            AddLEDTime(ref TheLED);
        }

        /// <summary>Each enum has the one way this handler works: minutes:seconds, typed as several digits.</summary>
        public TimeHandler(TimeModeEnum TheTimeMode, TimeChangeUnitEnum TheTimeChangeUnit, TimeChangeEntryModeEnum TheTimeChangeEntryMode)
        {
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

        /// <summary>Null for a time that cannot be changed from the keyboard (timeout, time of day).</summary>
        public Clock.ExternalController Controller { get => m_oController; set { m_oController = value; m_sEntry = ""; } }
        /// <summary>
        /// Whether keys may change the time while the time of day is shown. The time of day comes with
        /// no Controller, so keys never reach a clock then.
        /// </summary>
        public bool KeysChangesTimeWhenTimeOfDay { get; set; }
        public UpKeyActionEnum UpKeyAction { get; set; } = UpKeyActionEnum.Increment;
        public DownKeyActionEnum DownKeyAction { get; set; } = DownKeyActionEnum.Decrement;
        public int UpDownKeyScrollSeconds { get; set; } = 1;
        public double UpDownKeyScrollPeriodSeconds { get; set; }

        public void AddLEDTime(ref LEDTime TheLED)
        {
            m_oLEDs.Add(TheLED);
            TheLED.KeyDown += LED_KeyDown;
            TheLED.KeyUp += LED_KeyUp;
            TheLED.Enter += EndEntry;
            ShowSource();
        }

        /// <summary>Clicking the control ends a typed entry, as Enter does, before the control acts.</summary>
        public void AddEnterKeyController(Control TheControl)
        {
            m_oEnterKeyControllers.Add(TheControl);
            TheControl.MouseDown += EndEntry;
            TheControl.Enter += EndEntry;
        }

        public void Dispose()
        {
            if (m_oSource != null) m_oSource.DataChanged -= Source_DataChanged;
            m_oSource = null;
            foreach (LEDTime oLED in m_oLEDs)
            {
                oLED.KeyDown -= LED_KeyDown;
                oLED.KeyUp -= LED_KeyUp;
                oLED.Enter -= EndEntry;
            }
            foreach (Control oControl in m_oEnterKeyControllers)
            {
                oControl.MouseDown -= EndEntry;
                oControl.Enter -= EndEntry;
            }
            m_oLEDs.Clear();
            m_oEnterKeyControllers.Clear();
        }

        private void Source_DataChanged(ISourceGeneric<string> sender, string NewData) => ShowSource();

        private void ShowSource()
        {
            foreach (LEDTime oLED in m_oLEDs) oLED.Text = m_oSource?.Data ?? "";
        }

        private void EndEntry(object sender, EventArgs e) => m_sEntry = "";

        private void LED_KeyUp(object sender, KeyEventArgs e) => m_lHeldKey = Keys.None;

        private void LED_KeyDown(object sender, KeyEventArgs e)
        {
            if (m_oController == null) return;
            int iDigit = NumberHandler.DigitOfKey(e.KeyCode);
            if (iDigit >= 0)
            {
                m_sEntry = m_sEntry.Length < c_iEntryDigits ? m_sEntry + iDigit : iDigit.ToString();
                m_oController.SetTime(EntryTime(m_sEntry));
                return;
            }

            bool bHadEntry = m_sEntry.Length > 0;
            m_sEntry = "";
            switch (e.KeyCode)
            {
                case Keys.Up:
                case Keys.Down:
                    // A key held down repeats its KeyDown; those repeats are slowed to one per period.
                    DateTime oNow = DateTime.UtcNow;
                    if (m_lHeldKey == e.KeyCode && (oNow - m_oLastScroll).TotalSeconds < UpDownKeyScrollPeriodSeconds) return;
                    m_lHeldKey = e.KeyCode;
                    m_oLastScroll = oNow;
                    m_oController.ChangeTime(TimeSpan.FromSeconds(e.KeyCode == Keys.Up ? UpDownKeyScrollSeconds : -UpDownKeyScrollSeconds));
                    break;
                case Keys.Delete:
                case Keys.Back:
                    m_oController.ClearTime();
                    break;
                case Keys.Enter:
                    if (!bHadEntry) m_oController.ToggleRunning();
                    break;
            }
        }

        /// <summary>The typed digits read as minutes and seconds, the last two being the seconds.</summary>
        internal static TimeSpan EntryTime(string Entry)
        {
            int iSplit = Math.Max(0, Entry.Length - 2);
            int iMinutes = iSplit > 0 ? int.Parse(Entry.Substring(0, iSplit)) : 0;
            return new TimeSpan(0, iMinutes, int.Parse(Entry.Substring(iSplit)));
        }
    }
}
