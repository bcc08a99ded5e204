/*
 * Holds one text that Value sets and Data reads back, with the same stored string behind both. A
 * set that compares equal to the current text changes nothing and raises nothing. AsReadOnly
 * builds one StringReadOnly wrapper on its first call and returns that same wrapper on every later
 * call.
 */
using GALRARIX.ScoreboardComponentsGeneric;

namespace GALRARIX.StringComponents
{
    /// <summary>
    /// A settable text. DataChanged is raised only on a real change.
    /// </summary>
    public class StringValue : IStringSource
    {
        private string m_sValue;
        private StringReadOnly m_oReadOnly;

        public event ISourceGeneric<string>.DataChangedEventHandler DataChanged;

        public StringValue() : this("")
        {
        }

        public StringValue(string TheValue)
        {
            m_sValue = TheValue;
        }

        public string Value
        {
            get
            {
                return m_sValue;
            }
            set
            {
                // String == compares contents, so an equal text raises nothing; two nulls count as
                // equal, while null and "" do not.
                if (m_sValue == value)
                {
                    return;
                }
                m_sValue = value;
                DataChanged?.Invoke(this, m_sValue);
            }
        }

        public string Data
        {
            get
            {
                return m_sValue;
            }
        }

        public StringReadOnly AsReadOnly()
        {
            if (m_oReadOnly == null)
            {
                m_oReadOnly = new StringReadOnly(this);
            }
            return m_oReadOnly;
        }
    }
}
