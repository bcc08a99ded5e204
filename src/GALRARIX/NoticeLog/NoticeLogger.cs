using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Globalization;

namespace NoticeLog
{
    /// <summary>
    /// Keeps the program's notices, each with the time it was added, for the options dialog's
    /// list. While its options turn keeping off (without options it keeps), Add drops the notice.
    /// </summary>
    public class NoticeLogger
    {
        public delegate void NoticeAddedEventHandler(NoticeLogger sender, string Notice);

        public event NoticeAddedEventHandler NoticeAdded;

        private List<string> m_oNotices = new List<string>();

        public NoticeLoggerOptions Options { get; set; }

        /// <summary>The kept notices, oldest first, as "yyyy-MM-dd HH:mm:ss  message".</summary>
        public ReadOnlyCollection<string> Notices
        {
            get
            {
                return m_oNotices.AsReadOnly();
            }
        }

        public void Add(string Message)
        {
            if (Options != null && !Options.KeepNotices.Value)
                return;
            string Notice = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + "  " + Message;
            m_oNotices.Add(Notice);
            NoticeAdded?.Invoke(this, Notice);
        }
    }
}
