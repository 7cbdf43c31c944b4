/*
 * Reads and writes one settings file by section and key through the NativeMethods profile calls.
 * The constructor makes sure the file exists, and from then on every method uses only the stored
 * path.
 */
using System.IO;
using System.Text;

namespace quasanix.mascot_daemon
{
    /// <summary>
    /// Utility class to help with saving and reloading application ini files
    /// </summary>
    public class IniFile
    {
        // From msdn
        // http://msdn.microsoft.com/en-us/library/ms844696.aspx#

        private string path_;


        public IniFile(string iniFile, bool createIfMissing = false)
        {
            if (!File.Exists(iniFile))
            {
                if (createIfMissing)
                {
                    // With createIfMissing the new file starts with a "[Settings]" header.
                    // Otherwise an empty file is created and its handle is released at once.
                    File.WriteAllText(iniFile, "[Settings]");
                }
                else
                {
                    File.Create(iniFile).Dispose();
                }
            }
            path_ = iniFile;
        }
        // I can never remember these param's order so let's make wrapper methods

        public string ReadKey(string key, string section, int maxSize = 1024, string defaultVal = "")
        {
            // maxSize is the buffer capacity, so longer values come back cut short.
            StringBuilder buffer = new StringBuilder(maxSize);
            NativeMethods.GetPrivateProfileString(section, key, defaultVal, buffer, maxSize, path_);

            return buffer.ToString();
        }

        public int ReadInt(string key, string section, int defaultVal = 0)
        {
            return (int)NativeMethods.GetPrivateProfileInt(section, key, defaultVal, path_);

        }

        public void WriteKey(string key, string value, string section)
        {
            NativeMethods.WritePrivateProfileString(section, key, value, path_);
        }

        public void WriteInt(string key, int value, string section)
        {
            NativeMethods.WritePrivateProfileString(section, key, value.ToString() ?? "", path_);
        }

        public void DeleteKey(string key, string section)
        {
            // Writing a null value removes the key.
            WriteKey(key, null, section);
        }

        public void DeleteSection(string section)
        {
            // A null key with a null value removes the whole section.
            WriteKey(null, null, section);
        }

        public bool KeyExists(string key, string section)
        {
            // A key with an empty value reads the same as the default "", so it counts as absent.
            return ReadKey(key, section).Length > 0;
        }
    }

}
