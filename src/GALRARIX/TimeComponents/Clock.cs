using System;
using System.Diagnostics;
using GALRARIX.Timing;

namespace GALRARIX.TimeComponents
{
    /// <summary>
    /// A clock that counts down to zero or up to CountUpToTime. Each Tick() while running moves
    /// the time by the real time elapsed since the last tick (or since the start). On reaching its
    /// target the clock stops itself and raises CountToTimeReached; WasRunning tells whether it got
    /// there by running rather than by being set there. A clock can also be empty (cleared): it
    /// shows nothing and cannot run until a time is set.
    /// Setting Running or CurrentTime directly raises no External* event; those belong to requests
    /// made through the ExternalController, which a handler may cancel.
    /// </summary>
    public class Clock
    {
        private TimeSpan m_tsCurrentTime = TimeSpan.Zero;
        private bool m_bIsEmpty;
        private bool m_bRunning;
        private TimeKeeper.CountDirectionEnum m_lCountDirection = TimeKeeper.CountDirectionEnum.Down;
        private TimeSpan m_tsCountUpToTime = TimeSpan.Zero;
        private bool m_bCanChangeRunning;
        private Stopwatch m_oStopwatch = new Stopwatch();
        private ClockReadOnly m_oReadOnly;
        private ExternalController m_oExternalController;

        public delegate void RunningChangedEventHandler(Clock source, bool NewRunning);
        public delegate void CurrentTimeChangedEventHandler(Clock source, TimeSpan NewTime);
        public delegate void ExternalToggleRunningEventHandler(Clock sender, ref bool Cancel);
        public delegate void ExternalSetTimeEventHandler(Clock sender, ref TimeSpan NewTime, ref bool Cancel);
        public delegate void ExternalChangeTimeEventHandler(Clock sender, ref TimeSpan TheChangeAmount, ref bool Cancel);
        public delegate void ExternalClearTimeEventHandler(Clock sender, ref bool Cancel);
        public delegate void CountToTimeReachedEventHandler(Clock source, TimeSpan NewTime, TimeKeeper.CountDirectionEnum TheClockDirection, bool WasRunning);
        public delegate void CanChangeRunningChangedEventHandler(Clock source, bool NewCanChangeRunning);

        public event RunningChangedEventHandler RunningChanged;
        /// <summary>Raised when the time or the empty state changes.</summary>
        public event CurrentTimeChangedEventHandler CurrentTimeChanged;
        public event ExternalToggleRunningEventHandler ExternalToggleRunning;
        public event ExternalSetTimeEventHandler ExternalSetTime;
        public event ExternalChangeTimeEventHandler ExternalChangeTime;
        public event ExternalClearTimeEventHandler ExternalClearTime;
        public event CountToTimeReachedEventHandler CountToTimeReached;
        public event CanChangeRunningChangedEventHandler CanChangeRunningChanged;

        public Clock()
        {
            m_bCanChangeRunning = GetCanChangeRunning();
        }

        public TimeSpan CurrentTime
        {
            get
            {
                return m_tsCurrentTime;
            }
            set
            {
                // Time that passed before the set belongs to the old time.
                if (m_bRunning)
                {
                    m_oStopwatch.Restart();
                }
                SetTime(value, false);
            }
        }

        public bool IsEmpty
        {
            get
            {
                return m_bIsEmpty;
            }
        }

        /// <summary>
        /// Starting is ignored while the clock cannot change its running state. Stopping first
        /// counts the time run since the last tick.
        /// </summary>
        public bool Running
        {
            get
            {
                return m_bRunning;
            }
            set
            {
                if (value)
                {
                    if (!m_bRunning && m_bCanChangeRunning)
                    {
                        ChangeRunning(true);
                    }
                }
                else if (m_bRunning)
                {
                    Tick();
                    if (m_bRunning)
                    {
                        ChangeRunning(false);
                    }
                }
            }
        }

        /// <summary>
        /// False while the clock is empty or sits at its target, since it could not run then.
        /// </summary>
        public bool CanChangeRunning
        {
            get
            {
                return m_bCanChangeRunning;
            }
        }

        public TimeKeeper.CountDirectionEnum CountDirection
        {
            get
            {
                return m_lCountDirection;
            }
            set
            {
                m_lCountDirection = value;
                UpdateCanChangeRunning();
            }
        }

        public TimeSpan CountUpToTime
        {
            get
            {
                return m_tsCountUpToTime;
            }
            set
            {
                m_tsCountUpToTime = value;
                UpdateCanChangeRunning();
            }
        }

        public void Tick()
        {
            if (!m_bRunning)
            {
                return;
            }

            TimeSpan Elapsed = m_oStopwatch.Elapsed;
            m_oStopwatch.Restart();

            TimeSpan NewTime;
            if (m_lCountDirection == TimeKeeper.CountDirectionEnum.Down)
            {
                NewTime = m_tsCurrentTime - Elapsed;
                if (NewTime < TimeSpan.Zero)
                {
                    NewTime = TimeSpan.Zero;
                }
            }
            else
            {
                NewTime = m_tsCurrentTime + Elapsed;
                if (NewTime > m_tsCountUpToTime)
                {
                    NewTime = m_tsCountUpToTime;
                }
            }
            SetTime(NewTime, false);
        }

        /// <summary>
        /// Built once on first use and reused after that.
        /// </summary>
        public ClockReadOnly AsReadOnly()
        {
            if (m_oReadOnly == null)
            {
                m_oReadOnly = new ClockReadOnly(this);
            }
            return m_oReadOnly;
        }

        /// <summary>
        /// Built once on first use and reused after that.
        /// </summary>
        public ExternalController GetExternalController()
        {
            if (m_oExternalController == null)
            {
                m_oExternalController = new ExternalController(this);
            }
            return m_oExternalController;
        }

        /// <summary>
        /// Stops the clock and leaves it empty.
        /// </summary>
        public void ClearTime()
        {
            Running = false;
            SetTime(TimeSpan.Zero, true);
        }

        private bool IsAtTarget()
        {
            if (m_bIsEmpty)
            {
                return false;
            }
            if (m_lCountDirection == TimeKeeper.CountDirectionEnum.Down)
            {
                return m_tsCurrentTime <= TimeSpan.Zero;
            }
            return m_tsCurrentTime >= m_tsCountUpToTime;
        }

        private bool GetCanChangeRunning()
        {
            return !m_bIsEmpty && !IsAtTarget();
        }

        /// <summary>
        /// A stopped clock reports its target only when it arrives there. A running clock at its
        /// target always stops and reports it.
        /// </summary>
        private void SetTime(TimeSpan NewTime, bool NewIsEmpty)
        {
            bool WasAtTarget = IsAtTarget();
            bool Changed = NewTime != m_tsCurrentTime || NewIsEmpty != m_bIsEmpty;
            m_tsCurrentTime = NewTime;
            m_bIsEmpty = NewIsEmpty;

            if (Changed)
            {
                CurrentTimeChanged?.Invoke(this, m_tsCurrentTime);
            }

            if (IsAtTarget() && (m_bRunning || !WasAtTarget))
            {
                bool WasRunning = m_bRunning;
                if (m_bRunning)
                {
                    ChangeRunning(false);
                }
                CountToTimeReached?.Invoke(this, m_tsCurrentTime, m_lCountDirection, WasRunning);
            }

            UpdateCanChangeRunning();
        }

        private void ChangeRunning(bool NewRunning)
        {
            m_bRunning = NewRunning;
            if (m_bRunning)
            {
                m_oStopwatch.Restart();
            }
            else
            {
                m_oStopwatch.Stop();
            }
            RunningChanged?.Invoke(this, m_bRunning);
        }

        private void UpdateCanChangeRunning()
        {
            bool NewCanChangeRunning = GetCanChangeRunning();
            if (NewCanChangeRunning == m_bCanChangeRunning)
            {
                return;
            }
            m_bCanChangeRunning = NewCanChangeRunning;
            CanChangeRunningChanged?.Invoke(this, m_bCanChangeRunning);
        }

        /// <summary>
        /// The channel for changes requested by the screens, keys or the web remote. Each request
        /// first raises the matching External* event on the clock with Cancel false; the change is
        /// made only if no handler cancels it. Set and change pass the time by reference, so a
        /// handler may alter it.
        /// </summary>
        public class ExternalController
        {
            private Clock m_oClock;

            internal ExternalController(Clock TheClock)
            {
                m_oClock = TheClock;
            }

            public void StartRunning()
            {
                if (!m_oClock.Running)
                {
                    ToggleRunning();
                }
            }

            public void StopRunning()
            {
                if (m_oClock.Running)
                {
                    ToggleRunning();
                }
            }

            public void ToggleRunning()
            {
                bool Cancel = false;
                m_oClock.ExternalToggleRunning?.Invoke(m_oClock, ref Cancel);
                if (!Cancel)
                {
                    m_oClock.Running = !m_oClock.Running;
                }
            }

            public void SetTime(TimeSpan NewTime)
            {
                bool Cancel = false;
                m_oClock.ExternalSetTime?.Invoke(m_oClock, ref NewTime, ref Cancel);
                if (!Cancel)
                {
                    m_oClock.CurrentTime = NewTime;
                }
            }

            /// <summary>
            /// The time never goes below zero.
            /// </summary>
            public void ChangeTime(TimeSpan TheChangeAmount)
            {
                bool Cancel = false;
                m_oClock.ExternalChangeTime?.Invoke(m_oClock, ref TheChangeAmount, ref Cancel);
                if (!Cancel)
                {
                    TimeSpan NewTime = m_oClock.CurrentTime + TheChangeAmount;
                    m_oClock.CurrentTime = NewTime < TimeSpan.Zero ? TimeSpan.Zero : NewTime;
                }
            }

            public void ClearTime()
            {
                bool Cancel = false;
                m_oClock.ExternalClearTime?.Invoke(m_oClock, ref Cancel);
                if (!Cancel)
                {
                    m_oClock.ClearTime();
                }
            }
        }
    }
}
