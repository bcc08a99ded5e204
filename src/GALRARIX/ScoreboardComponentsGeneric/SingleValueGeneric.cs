/*
 * Keeps one field that both the writable Value and the ISourceGeneric Data read, and hands out one
 * read-only wrapper that relays this value's DataChanged.
 */
using System.Collections.Generic;

namespace GALRARIX.ScoreboardComponentsGeneric
{
    /// <summary>
    /// A settable value. Setting Value to a different value raises DataChanged at once; setting the
    /// same value raises nothing.
    /// </summary>
    public abstract class SingleValueGeneric<T> : ISourceGeneric<T>
    {
        private T m_oValue;
        private ReadOnlyGeneric<T> m_oReadOnly;

        public event ISourceGeneric<T>.DataChangedEventHandler DataChanged;

        protected SingleValueGeneric(T TheValue)
        {
            m_oValue = TheValue;
        }

        public T Value
        {
            get
            {
                return m_oValue;
            }
            set
            {
                // The default comparer uses T's Equals and treats two nulls as equal, so an equal
                // but distinct object counts as unchanged.
                if (EqualityComparer<T>.Default.Equals(m_oValue, value))
                {
                    return;
                }
                m_oValue = value;
                // The new value is stored before the event, so handlers reading Value see NewData.
                DataChanged?.Invoke(this, m_oValue);
            }
        }

        public T Data
        {
            get
            {
                return m_oValue;
            }
        }

        public ReadOnlyGeneric<T> AsReadOnly()
        {
            // Built on the first call and kept, so every caller shares one wrapper, subscribed
            // once.
            if (m_oReadOnly == null)
            {
                m_oReadOnly = new ReadOnlyGeneric<T>(this);
            }
            return m_oReadOnly;
        }
    }
}
