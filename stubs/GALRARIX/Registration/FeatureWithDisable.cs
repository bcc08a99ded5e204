// Part of the licence stand-in (see RegMain.cs): an unregistered feature shown on the notice,
// which the user may choose to turn off instead of registering.
namespace GALRARIX.Registration
{
    public class FeatureWithDisable
    {
        private string m_sName;
        private string m_sDisableDetail;

        public FeatureWithDisable(string Name, string DisableDetail)
        {
            m_sName = Name;
            m_sDisableDetail = DisableDetail;
        }

        public string Name
        {
            get { return m_sName; }
        }

        /// <summary>Set by the notice when the user chose to turn the feature off.</summary>
        public bool Disabled { get; internal set; }

        public override string ToString()
        {
            return string.IsNullOrEmpty(m_sDisableDetail) ? m_sName : m_sName + " (turning it off: " + m_sDisableDetail + ")";
        }
    }
}
