using System.Collections.Generic;
using System.Windows.Forms;

namespace GALRARIX.OptionsModular
{
    /// <summary>
    /// A shortcut key option. The key options of one program share a KeyOptionGroup, through
    /// which each finds the others using a key and the keys none of them may take.
    /// </summary>
    public class KeyOption : BaseOptionValue<Keys>
    {
        private readonly KeyOptionGroup m_oGroup;

        /// <param name="Group">The group this option joins; null for a key option on its own.</param>
        public KeyOption(KeyOptionGroup Group, Keys DefaultValue) : base(DefaultValue)
        {
            m_oGroup = Group;
            if (m_oGroup != null)
                m_oGroup.Add(this);
        }

        public bool IsKeyDisallowed(Keys TheKey)
        {
            return m_oGroup != null && m_oGroup.IsKeyDisallowed(TheKey);
        }

        /// <summary>
        /// Another option of the group whose value is TheKey, or null when none is. Keys.None
        /// matches other unset options too.
        /// </summary>
        public KeyOption GetKeyOptionUsingKeyExcludingSelf(Keys TheKey)
        {
            if (m_oGroup == null)
                return null;
            foreach (KeyOption Other in m_oGroup.Options)
            {
                if (Other != this && Other.Value == TheKey)
                    return Other;
            }
            return null;
        }
    }

    /// <summary>
    /// The key options that must not share a key, and the keys none of them may be set to.
    /// It is not an option itself, so storage and Copy pass over it.
    /// </summary>
    public class KeyOptionGroup
    {
        private readonly List<KeyOption> m_oOptions = new List<KeyOption>();
        private readonly HashSet<Keys> m_oDisallowedKeys = new HashSet<Keys>();

        public KeyOptionGroup()
        {
        }

        public void Disallow(Keys TheKey)
        {
            m_oDisallowedKeys.Add(TheKey);
        }

        public bool IsKeyDisallowed(Keys TheKey)
        {
            return m_oDisallowedKeys.Contains(TheKey);
        }

        public IList<KeyOption> Options
        {
            get
            {
                return m_oOptions.AsReadOnly();
            }
        }

        internal void Add(KeyOption TheOption)
        {
            m_oOptions.Add(TheOption);
        }
    }
}
