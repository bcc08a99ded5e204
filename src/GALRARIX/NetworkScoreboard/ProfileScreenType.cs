using System;
using System.Collections.Generic;

namespace GALRARIX.NetworkScoreboard
{
    /// <summary>A kind of screen a profile can open: its id, its name within its group and its form type.</summary>
    public class ProfileScreenType
    {
        private readonly string m_sId;
        private readonly string m_sName;
        private readonly Type m_oScreenType;

        public ProfileScreenType(string Id, string Name, Type ScreenType)
        {
            m_sId = Id;
            m_sName = Name;
            m_oScreenType = ScreenType;
        }

        public string Id
        {
            get { return m_sId; }
        }

        public string Name
        {
            get { return m_sName; }
        }

        /// <summary>The form opened for it, a BaseScoreboardForm.</summary>
        public Type ScreenType
        {
            get { return m_oScreenType; }
        }

        /// <summary>The group it was given to.</summary>
        public ProfileScreenTypeGroup Group { get; internal set; }
    }

    /// <summary>Screen types that serve one purpose (a display, a control screen).</summary>
    public class ProfileScreenTypeGroup
    {
        private readonly string m_sName;
        private readonly string m_sDescription;
        private readonly ProfileScreenType[] m_oTypes;

        public ProfileScreenTypeGroup(string Name, string Description, params ProfileScreenType[] Types)
        {
            m_sName = Name;
            m_sDescription = Description;
            m_oTypes = Types;
            foreach (ProfileScreenType TheType in Types)
                TheType.Group = this;
        }

        public string Name
        {
            get { return m_sName; }
        }

        public string Description
        {
            get { return m_sDescription; }
        }

        public IList<ProfileScreenType> Types
        {
            get { return Array.AsReadOnly(m_oTypes); }
        }

        internal bool HasScreenType(string Id)
        {
            return Array.Exists(m_oTypes, TheType => TheType.Id == Id);
        }
    }

    /// <summary>The screen type groups of a scoreboard, in the order given.</summary>
    public class ProfileScreenTypeGroupList : List<ProfileScreenTypeGroup>
    {
        public ProfileScreenTypeGroupList(ProfileScreenTypeGroup[] Groups) : base(Groups)
        {
        }
    }
}
