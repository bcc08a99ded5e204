using System;
using System.Collections.Generic;

namespace GALRARIX.OptionsModular
{
    /// <summary>
    /// Untyped view of a single-value option, used by the storage and by Copy.
    /// </summary>
    internal interface IBaseOptionValue
    {
        Type ValueType { get; }
        object ValueObject { get; set; }
    }

    /// <summary>
    /// A single option value with a default. ValueChanged is raised synchronously when Value is set
    /// to something different from what it holds; a handler may set Value again.
    /// </summary>
    public class BaseOptionValue<T> : IBaseOptionHasDefault, IBaseOptionValue
    {
        public delegate void ValueChangedEventHandler(BaseOptionValue<T> sender, T NewValue);

        public event ValueChangedEventHandler ValueChanged;

        private T m_oValue;
        private readonly T m_oDefaultValue;

        protected BaseOptionValue(T DefaultValue)
        {
            m_oDefaultValue = DefaultValue;
            m_oValue = DefaultValue;
        }

        public T Value
        {
            get
            {
                return m_oValue;
            }
            set
            {
                if (EqualityComparer<T>.Default.Equals(m_oValue, value))
                    return;
                m_oValue = value;
                ValueChanged?.Invoke(this, value);
            }
        }

        public T DefaultValue
        {
            get
            {
                return m_oDefaultValue;
            }
        }

        public void ResetToDefault()
        {
            Value = m_oDefaultValue;
        }

        Type IBaseOptionValue.ValueType
        {
            get
            {
                return typeof(T);
            }
        }

        object IBaseOptionValue.ValueObject
        {
            get
            {
                return m_oValue;
            }
            set
            {
                Value = (T)value;
            }
        }
    }
}
