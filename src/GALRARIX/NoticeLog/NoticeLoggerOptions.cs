using GALRARIX.OptionsModular;

namespace NoticeLog
{
    /// <summary>The settings of a NoticeLogger.</summary>
    public class NoticeLoggerOptions : BaseOptionObject
    {
        /// <summary>Whether new notices are kept (and so listed); off, they are dropped.</summary>
        public BooleanOption KeepNotices;

        public NoticeLoggerOptions()
        {
            KeepNotices = new BooleanOption(true);
        }
    }
}
