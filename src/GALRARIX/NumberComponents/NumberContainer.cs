using System;

namespace GALRARIX.NumberComponents
{
    /// <summary>
    /// Holds a number, or nothing (empty). ValueChanged is raised at once, and only when the value
    /// or the empty state really changes. Changes made through the external controller are kept
    /// within MinValue and MaxValue; the owner may set Value directly.
    /// </summary>
    public class NumberContainer : INumberSource
    {
        private long m_lValue;
        private bool m_bIsEmpty;
        private long m_lMinValue;
        private long m_lMaxValue;
        private ExternalController m_oExternalController;

        public event INumberSource.ValueChangedEventHandler ValueChanged;

        public NumberContainer() : this(long.MinValue, long.MaxValue)
        {
        }

        public NumberContainer(long TheMinValue, long TheMaxValue) : this(TheMinValue, TheMaxValue, TheMinValue)
        {
        }

        public NumberContainer(long TheMinValue, long TheMaxValue, long TheValue)
        {
            m_lMinValue = TheMinValue;
            m_lMaxValue = TheMaxValue;
            m_lValue = TheValue;
        }

        public long MinValue
        {
            get
            {
                return m_lMinValue;
            }
        }

        public long MaxValue
        {
            get
            {
                return m_lMaxValue;
            }
        }

        /// <summary>
        /// An empty container reads 0. Setting a value ends the empty state.
        /// </summary>
        public long Value
        {
            get
            {
                return m_bIsEmpty ? 0 : m_lValue;
            }
            set
            {
                SetState(value, false);
            }
        }

        public bool IsEmpty
        {
            get
            {
                return m_bIsEmpty;
            }
        }

        public void ClearValue()
        {
            SetState(m_lValue, true);
        }

        private void SetState(long NewValue, bool NewIsEmpty)
        {
            if (NewIsEmpty == m_bIsEmpty && (NewIsEmpty || NewValue == m_lValue))
            {
                return;
            }
            m_lValue = NewValue;
            m_bIsEmpty = NewIsEmpty;
            ValueChanged?.Invoke(this, new ValueChangedEventArgs());
        }

        private long Limit(long TheValue)
        {
            return Math.Max(m_lMinValue, Math.Min(m_lMaxValue, TheValue));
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

        public class ValueChangedEventArgs : EventArgs
        {
        }

        /// <summary>
        /// The channel for changes requested by the UI, the keys or the web remote. Values are kept
        /// within the container's limits; a change of an empty value starts from 0.
        /// </summary>
        public class ExternalController : INumberController, INumberSource
        {
            private NumberContainer m_oContainer;

            internal ExternalController(NumberContainer TheContainer)
            {
                m_oContainer = TheContainer;
            }

            public event INumberSource.ValueChangedEventHandler ValueChanged
            {
                add
                {
                    m_oContainer.ValueChanged += value;
                }
                remove
                {
                    m_oContainer.ValueChanged -= value;
                }
            }

            public long Value
            {
                get
                {
                    return m_oContainer.Value;
                }
            }

            public bool IsEmpty
            {
                get
                {
                    return m_oContainer.IsEmpty;
                }
            }

            public void ChangeValue(long TheChangeAmount)
            {
                m_oContainer.Value = m_oContainer.Limit(m_oContainer.Value + TheChangeAmount);
            }

            public void ClearValue()
            {
                m_oContainer.ClearValue();
            }

            public void SetValue(long TheValue)
            {
                m_oContainer.Value = m_oContainer.Limit(TheValue);
            }
        }
    }
}
