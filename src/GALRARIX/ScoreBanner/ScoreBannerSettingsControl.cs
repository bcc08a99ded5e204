using System.Windows.Forms;
using GALRARIX.OptionsModularUI;

namespace GALRARIX.ScoreBanner
{
    /// <summary>
    /// Base of the score banner's options tabs: a heading naming the program's score banner and
    /// editors bound to a ScoreBannerOptions (edited directly), built by the subclass.
    /// </summary>
    public abstract class ScoreBannerSettingsControl : UserControl
    {
        private string m_sProgramName = "";
        private ScoreBannerOptions m_oOptions;
        private BaseBindingList m_oBindings;
        private Label m_oHeading = new Label();

        protected ScoreBannerSettingsControl()
        {
            m_oHeading.AutoSize = true;
            Controls.Add(m_oHeading);
            ProgramName = "";
        }

        /// <summary>
        /// Not read: the tabs need nothing beyond their options, and no caller gives anything here
        /// (the options dialog's designer sets it to null).
        /// </summary>
        public object Config { get; set; }

        public string ProgramName
        {
            get { return m_sProgramName; }
            set
            {
                m_sProgramName = value ?? "";
                m_oHeading.Text = (m_sProgramName == "" ? "Score banner" : m_sProgramName + " score banner") + " " + HeadingEnd;
            }
        }

        public ScoreBannerOptions Options
        {
            get { return m_oOptions; }
            set
            {
                if (m_oBindings != null) m_oBindings.Dispose();
                m_oBindings = null;
                m_oOptions = value;
                if (m_oOptions != null) m_oBindings = Bind(m_oOptions);
            }
        }

        /// <summary>What follows "... score banner" in the heading.</summary>
        protected abstract string HeadingEnd { get; }

        protected abstract BaseBindingList Bind(ScoreBannerOptions TheOptions);

        protected override void Dispose(bool disposing)
        {
            if (disposing) Options = null;
            base.Dispose(disposing);
        }
    }
}
