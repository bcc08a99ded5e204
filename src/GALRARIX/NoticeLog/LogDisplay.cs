/*
 * Shows a NoticeLogger's notices in a list and binds one check box to a NoticeLoggerOptions
 * object. The logger and the options are set separately, and either can be swapped or cleared;
 * each setter detaches from the previous object before attaching to the new one. Dispose clears
 * both, so neither the old logger's event nor the old bindings still point at this control.
 */
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.OptionsModularUI;

namespace NoticeLog
{
    /// <summary>
    /// The options dialog's list of a NoticeLogger's notices (new ones are added as they come),
    /// with a check box for whether notices are kept, editing its NoticeLoggerOptions directly.
    /// </summary>
    public class LogDisplay : UserControl
    {
        private CheckBox m_oKeepNotices = new CheckBox();
        private ListBox m_oList = new ListBox();
        private NoticeLogger m_oNoticeLogger;
        private NoticeLoggerOptions m_oOptions;
        private CheckboxBindingList m_oBindings = new CheckboxBindingList();

        public LogDisplay()
        {
            m_oKeepNotices.Text = "Keep a log of notices";
            m_oKeepNotices.SetBounds(0, 0, 300, 22);
            m_oList.HorizontalScrollbar = true;
            m_oList.IntegralHeight = false;
            m_oList.SetBounds(0, 24, 300, 126);
            m_oList.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            Controls.AddRange(new Control[] { m_oKeepNotices, m_oList });
            Size = new Size(300, 150);
        }

        public NoticeLogger NoticeLogger
        {
            get { return m_oNoticeLogger; }
            set
            {
                // Unsubscribing before the swap stops a previous logger from adding rows to this
                // list.
                if (m_oNoticeLogger != null) m_oNoticeLogger.NoticeAdded -= m_oNoticeLogger_NoticeAdded;
                m_oNoticeLogger = value;
                // The list is rebuilt from scratch on every set. A null logger leaves it empty;
                // otherwise the existing notices are copied first, and later ones arrive through
                // NoticeAdded.
                m_oList.Items.Clear();
                if (m_oNoticeLogger == null) return;
                foreach (string Notice in m_oNoticeLogger.Notices) m_oList.Items.Add(Notice);
                m_oNoticeLogger.NoticeAdded += m_oNoticeLogger_NoticeAdded;
            }
        }

        public NoticeLoggerOptions Options
        {
            get { return m_oOptions; }
            set
            {
                // The existing bindings are disposed before the new options are bound. Null
                // options leave the check box without a new binding.
                m_oBindings.Dispose();
                m_oOptions = value;
                if (m_oOptions != null) m_oBindings.Add(m_oOptions.KeepNotices, m_oKeepNotices);
            }
        }

        private void m_oNoticeLogger_NoticeAdded(NoticeLogger sender, string Notice)
        {
            m_oList.Items.Add(Notice);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // Going through the setters detaches the NoticeAdded handler and disposes the
                // bindings.
                NoticeLogger = null;
                Options = null;
            }
            base.Dispose(disposing);
        }
    }
}
