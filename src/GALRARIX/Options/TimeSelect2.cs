using System.ComponentModel;

namespace GALRARIX.Options
{
    /// <summary>
    /// The time editor with lower limits, decimal seconds and an optional clear button. With
    /// CanClear the boxes can be left empty (IsEmpty), which reads as a zero Time.
    /// </summary>
    public class TimeSelect2 : TimeSelect, ISupportInitialize
    {
        public long MinHours
        {
            get { return (long)m_oHours.Minimum; }
            set { m_oHours.Minimum = value; }
        }

        public long MinMinutes
        {
            get { return (long)m_oMinutes.Minimum; }
            set { m_oMinutes.Minimum = value; }
        }

        public decimal MinSeconds
        {
            get { return m_oSeconds.Minimum; }
            set { m_oSeconds.Minimum = value; }
        }

        public int SecondsDecimals
        {
            get { return m_oSeconds.DecimalPlaces; }
            set { m_oSeconds.DecimalPlaces = value; }
        }

        public bool IsEmpty
        {
            get { return IsEmptyCore; }
            set { IsEmptyCore = value; }
        }

        /// <summary>Whether the operator may leave the boxes empty.</summary>
        public bool CanClear
        {
            get { return m_oMinutes.CanClear; }
            set { m_oHours.CanClear = value; m_oMinutes.CanClear = value; m_oSeconds.CanClear = value; }
        }

        public bool ShowClearButton
        {
            get { return m_oClear.Visible; }
            set { m_oClear.Visible = value; }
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
            m_oHours.BeginInit();
            m_oMinutes.BeginInit();
            m_oSeconds.BeginInit();
        }

        public void EndInit()
        {
            m_oHours.EndInit();
            m_oMinutes.EndInit();
            m_oSeconds.EndInit();
        }
    }
}
