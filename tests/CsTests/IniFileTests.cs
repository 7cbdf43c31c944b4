using System.IO;
using quasanix.mascot_daemon;
using Xunit;

namespace CsTests
{
    /// <summary>IniFile and the dismissed-message records (through the kernel32 INI functions).</summary>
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

        [Fact]
        public void Keys_read_back_trimmed_unquoted_and_cut_to_size()
        {
            using (var dir = new TempFolder())
            {
                var ini = new IniFile(dir.File("a.ini", "[Settings]\r\n; note\r\n Name = \"two words\" \r\nCount=12abc\r\nEmpty=\r\n[Other]\r\nName=other\r\n"));
                Assert.Equal("two words", ini.ReadKey("name", "SETTINGS"));
                Assert.Equal("two", ini.ReadKey("Name", "Settings", 4));
                Assert.Equal("fallback", ini.ReadKey("Missing", "Settings", defaultVal: "fallback"));
                Assert.Equal(12, ini.ReadInt("Count", "Settings"));
                Assert.Equal(7, ini.ReadInt("Missing", "Settings", 7));
                Assert.False(ini.KeyExists("Empty", "Settings"));
                Assert.Equal("other", ini.ReadKey("Name", "Other"));
            }
        }

        [Fact]
        public void Writes_replace_add_and_delete_keys_and_sections()
        {
            using (var dir = new TempFolder())
            {
                var path = Path.Combine(dir.Path, "new.ini");
                var ini = new IniFile(path, true);
                Assert.Equal("[Settings]", File.ReadAllText(path));
                ini.WriteKey("A", "1", "Settings");
                ini.WriteInt("B", 2, "Settings");
                ini.WriteKey("A", "3", "settings");
                ini.WriteKey("C", "x", "Extra");
                Assert.Equal("[Settings]\r\nA=3\r\nB=2\r\n[Extra]\r\nC=x\r\n", File.ReadAllText(path));
                ini.DeleteKey("A", "Settings");
                ini.DeleteSection("Extra");
                Assert.Equal("[Settings]\r\nB=2\r\n", File.ReadAllText(path));
                Assert.False(ini.KeyExists("C", "Extra"));
            }
        }

        [Fact]
        public void A_missing_file_is_created_empty()
        {
            using (var dir = new TempFolder())
            {
                var ini = new IniFile(Path.Combine(dir.Path, "none.ini"));
                Assert.Equal("", File.ReadAllText(Path.Combine(dir.Path, "none.ini")));
                Assert.Equal("", ini.ReadKey("A", "Settings"));
            }
        }
    }
}
