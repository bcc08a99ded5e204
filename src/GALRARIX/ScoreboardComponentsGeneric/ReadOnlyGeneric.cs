namespace GALRARIX.ScoreboardComponentsGeneric
{
    /// <summary>
    /// A read-only view of a value. It forwards the value's Data, and raises DataChanged with
    /// itself as the sender, so listeners never get hold of the writable value.
    /// </summary>
    public class ReadOnlyGeneric<T> : ISourceGeneric<T>
    {
        private ISourceGeneric<T> m_oSource;

        public event ISourceGeneric<T>.DataChangedEventHandler DataChanged;

        public ReadOnlyGeneric(ISourceGeneric<T> TheSource)
        {
            m_oSource = TheSource;
            m_oSource.DataChanged += m_oSource_DataChanged;
        }

        public T Data
        {
            get
            {
                return m_oSource.Data;
            }
        }

        private void m_oSource_DataChanged(ISourceGeneric<T> sender, T NewData)
        {
            DataChanged?.Invoke(this, NewData);
        }
    }
}
