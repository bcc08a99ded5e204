/*
 * Wraps a Windows Forms timer so that each tick reaches subscribers with this wrapper as sender
 * instead of the inner timer. Start and Stop switch it on and off, and Enabled reports whether it
 * is running.
 */
using System.Windows.Forms;

namespace GALRARIX.NetworkScoreboardComponents
{
    /// <summary>A timer ticking on the user interface thread every IntervalMilliseconds while started.</summary>
    public class NetworkTimer
    {
        public delegate void TickEventHandler(NetworkTimer sender);

        public event TickEventHandler Tick;

        private readonly Timer m_oTimer;

        public NetworkTimer(int IntervalMilliseconds)
        {
            m_oTimer = new Timer { Interval = IntervalMilliseconds };
            // With no handler attached, a tick does nothing.
            m_oTimer.Tick += (sender, e) => Tick?.Invoke(this);
        }

        public bool Enabled
        {
            get { return m_oTimer.Enabled; }
        }

        public void Start()
        {
            m_oTimer.Start();
        }

        public void Stop()
        {
            m_oTimer.Stop();
        }
    }
}
