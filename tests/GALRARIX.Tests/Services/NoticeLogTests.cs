/*
 * Checks that NoticeLogger keeps added notices with a prefix, and that an attached LogDisplay
 * lists the same notices. Unchecking the display's check box turns KeepNotices off, and later
 * notices are then neither kept nor listed.
 */
using System.Linq;
using System.Windows.Forms;
using NoticeLog;
using Xunit;

namespace GALRARIX.Tests.Services
{
    public class NoticeLogTests
    {
        [Fact]
        public void NoticesAreKeptAndListedUnlessKeepingIsOff()
        {
            NoticeLogger Logger = new NoticeLogger { Options = new NoticeLoggerOptions() };
            Logger.Add("Web remote started");
            // The display is attached after the first notice, so the list must also show notices
            // added before the display existed.
            using (LogDisplay Display = new LogDisplay { NoticeLogger = Logger, Options = Logger.Options })
            {
                ListBox List = Display.Controls.OfType<ListBox>().Single();
                Logger.Add("Data output file missing");
                Assert.Equal(Logger.Notices.ToArray(), List.Items.Cast<string>().ToArray());
                // Each stored notice is the text after a prefix ending in two spaces. Only the
                // ending is checked.
                Assert.EndsWith("  Data output file missing", Logger.Notices[1]);

                // The display's only check box is bound to KeepNotices.
                Display.Controls.OfType<CheckBox>().Single().Checked = false;
                Logger.Add("Dropped");
                Assert.False(Logger.Options.KeepNotices.Value);
                Assert.Equal(2, Logger.Notices.Count);
                Assert.Equal(2, List.Items.Count);
            }
        }
    }
}
