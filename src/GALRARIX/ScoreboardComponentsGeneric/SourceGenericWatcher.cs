using System;

namespace GALRARIX.ScoreboardComponentsGeneric
{
    /// <summary>
    /// Relays the DataChanged of whichever source it is given. Assigning a source also raises
    /// DataChanged with that source's current data, so a listener attached first is initialised.
    /// </summary>
    public class SourceGenericWatcher<T> : IDisposable
    {
        private ISourceGeneric<T> m_oSource;

        public delegate void DataChangedEventHandler(SourceGenericWatcher<T> sender, T NewData);

        public event DataChangedEventHandler DataChanged;

        public ISourceGeneric<T> Source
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
                    DataChanged?.Invoke(this, m_oSource.Data);
                }
            }
        }

        private void m_oSource_DataChanged(ISourceGeneric<T> sender, T NewData)
        {
            DataChanged?.Invoke(this, NewData);
        }

        public void Dispose()
        {
            Source = null;
        }
    }
}
