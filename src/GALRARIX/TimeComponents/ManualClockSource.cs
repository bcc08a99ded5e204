namespace GALRARIX.TimeComponents
{
    /// <summary>
    /// A running state set by hand. RunningChanged is raised only on a real change.
    /// </summary>
    public class ManualClockSource : IClockSource
    {
        private bool m_bRunning;

        public event IClockSource.RunningChangedEventHandler RunningChanged;

        public bool Running
        {
            get
            {
                return m_bRunning;
            }
            set
            {
                if (m_bRunning == value)
                {
                    return;
                }
                m_bRunning = value;
                RunningChanged?.Invoke(this, m_bRunning);
            }
        }
    }
}
