using GALRARIX.ScoreboardComponentsGeneric;

namespace GALRARIX.StringComponents
{
    /// <summary>
    /// Shows the text of whichever source it is given. Swapping the source, or a change of the
    /// source's text, raises DataChanged only if the text shown differs. No source shows "".
    /// </summary>
    public class StringPassthrough : IStringSource
    {
        private IStringSource m_oSource;
        private string m_sData = "";

        public event ISourceGeneric<string>.DataChangedEventHandler DataChanged;

        public IStringSource Source
        {
            get
            {
                return m_oSource;
            }
            set
            {
                if (m_oSource != null)
                {
                    m_oSource.DataChanged -= m_oSource_DataChanged;
                }
                m_oSource = value;
                if (m_oSource != null)
                {
                    m_oSource.DataChanged += m_oSource_DataChanged;
                }
                SetData(m_oSource == null ? "" : m_oSource.Data);
            }
        }

        public string Data
        {
            get
            {
                return m_sData;
            }
        }

        private void m_oSource_DataChanged(ISourceGeneric<string> sender, string NewData)
        {
            SetData(NewData);
        }

        private void SetData(string NewData)
        {
            if ((NewData ?? "") == (m_sData ?? ""))
            {
                return;
            }
            m_sData = NewData;
            DataChanged?.Invoke(this, m_sData);
        }
    }
}
