/*
 * Wraps one Clock and reads Running straight from it. It relays each of the clock's running
 * changes as its own RunningChanged, with itself as the sender.
 */
using System;

namespace GALRARIX.TimeComponents
{
    /// <summary>
    /// A read-only view of a clock's running state. It cannot start or stop the clock.
    /// </summary>
    public class ClockReadOnly : IClockSource
    {
        private Clock m_oClock;

        public event IClockSource.RunningChangedEventHandler RunningChanged;

        public ClockReadOnly(Clock TheClock)
        {
            m_oClock = TheClock;
            m_oClock.RunningChanged += m_oClock_RunningChanged;
        }

        public bool Running
        {
            get
            {
                return m_oClock.Running;
            }
        }

        bool IClockSource.Running
        {
            get
            {
                return m_oClock.Running;
            }
            // The interface requires a setter; this explicit one throws NotSupportedException on
            // any set, whether true or false.
            set
            {
                throw new NotSupportedException("The clock is read-only.");
            }
        }

        private void m_oClock_RunningChanged(Clock source, bool NewRunning)
        {
            // The sender is this view rather than the clock, so listeners are never handed the
            // clock itself.
            RunningChanged?.Invoke(this, NewRunning);
        }
    }
}
