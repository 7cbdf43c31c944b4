using System;
using System.IO;

namespace quasanix.mascot_daemon
{
    public static class NativeHelpers
    {
        /// <summary>
        /// Free bytes available to the current user on the drive that holds the path. The drive is
        /// the mounted volume with the longest root the full path starts with ("C:\" on Windows,
        /// the mount point on Unix). Throws when no drive holds it.
        /// </summary>
        public static long GetDiskFreeSpace(string path)
        {
            var comparison = Path.DirectorySeparatorChar == '\\' ? StringComparison.OrdinalIgnoreCase : StringComparison.Ordinal;
            var fullPath = WithSeparator(Path.GetFullPath(path));
            DriveInfo drive = null;
            string driveRoot = null;
            foreach (var candidate in DriveInfo.GetDrives())
            {
                var root = WithSeparator(candidate.RootDirectory.FullName);
                if (fullPath.StartsWith(root, comparison) && (driveRoot == null || root.Length > driveRoot.Length))
                {
                    drive = candidate;
                    driveRoot = root;
                }
            }
            if (drive == null)
            {
                throw new IOException("No drive holds " + path);
            }
            return drive.AvailableFreeSpace;
        }

        private static string WithSeparator(string path)
        {
            return path.EndsWith(Path.DirectorySeparatorChar.ToString()) ? path : path + Path.DirectorySeparatorChar;
        }
    }
}
