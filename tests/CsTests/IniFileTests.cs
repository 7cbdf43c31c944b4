using System.IO;
using quasanix.mascot_daemon;
using Xunit;

namespace CsTests
{
    /// <summary>The dismissed-message records (IniFile through the kernel32 INI functions).</summary>
    public class IniFileTests
    {
        [Fact]
        public void A_recorded_message_is_dismissed_for_later_runs()
        {
            using (var dir = new TempFolder())
            {
                Assert.False(GUIHelper.IsMessageDismissed("update_check", dir.Path));
                GUIHelper.RecordDoNoShowAgain("update_check", dir.Path);
                Assert.True(GUIHelper.IsMessageDismissed("update_check", dir.Path));
                Assert.False(GUIHelper.IsMessageDismissed("other_message", dir.Path));
                Assert.Contains("[Settings]", File.ReadAllText(Path.Combine(dir.Path, "dismissed.ini")));
            }
        }
    }
}
