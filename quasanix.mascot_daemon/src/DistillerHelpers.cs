using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using mdroapi;

using Debug = System.Diagnostics.Debug;

namespace quasanix.mascot_daemon
{
    public static class DistillerHelpers
    {
        private static Dictionary<mdroDataSourceFormat_e, bool> folderMdroFormats_
            = new Dictionary<mdroDataSourceFormat_e, bool>();

        /// <summary>
        /// Shared application data folder, such as ProgramData, under the companion program's
        /// vendor and product folders.
        /// </summary>
        public static string ProgramDataDirectory
        {
            get
            {
                var programData = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData);
                return Path.Combine(programData, "QuasaNix", "Mascot Distiller");
            }
        }

        public static string ProcessingOptionsFileDirectory
        {
            get
            {
                return Path.Combine(ProgramDataDirectory, "processing options");
            }
        }

        /// <summary>
        /// Helper function to avoid 'reading data from a process that hasn't been started' exception when trying to read standard error.
        /// </summary>
        /// <param name="process"></param>
        /// <returns></returns>
        public static string ReadStandardError(Process process)
        {
            // Any exception, including reading before the process starts or without redirection,
            // gives an empty string.
            try
            {
                return process.StandardError.ReadToEnd();
            }
            catch (Exception)
            {
                return string.Empty;
            }
        }


        /// <summary>
        /// Returns true if the version is newer than or the same as the arguments to this function in the order of major, minor, running, revision
        /// </summary>
        /// <param name="distillerVersion"></param>
        /// <param name="major"></param>
        /// <param name="minor"></param>
        /// <param name="running"></param>
        /// <param name="revision"></param>
        /// <returns></returns>
        public static bool IsDistillerVersionNewerOrTheSame(string distillerVersion, int major, int minor = -1, int running = -1, int revision = -1)
        {
            // The Version constructor throws on null or malformed strings, and that exception is
            // not caught here. A null comparison result counts as false.
            var version = new Version(distillerVersion);
            var isNewerOrSame = version.IsNewerThanOrTheSame(major, minor, running, revision);
            return isNewerOrSame.HasValue && isNewerOrSame.Value;
        }

        /// <summary>
        /// Results are cached for the process lifetime and never refreshed, so the first distiller
        /// path used decides the answers for all later calls.
        /// </summary>
        public static bool IsFormatFolder(string distillerPath, mdroDataSourceFormat_e format)
        {
            if(!folderMdroFormats_.ContainsKey(format))
            {
                var distiller = new DistillerRunner(distillerPath);
                if(distiller.IsPurifierAPI)
                {
                    //use reflection so we can compile against assembly independent of the version we want to use
                    var mdroExtType = distiller.PurifierAPI.GetType("PurifierApiExtensionMethods.MdroExtensionMethods");
                    // On the Purifier path, the cache is filled for every enum value in one pass.
                    // That is why the ContainsKey check must guard this block, or Add would throw
                    // on duplicate keys.
                    foreach(mdroDataSourceFormat_e enumFormat in format.GetType().GetEnumValues())
                    {
                        if(!folderMdroFormats_.ContainsKey(enumFormat))
                        folderMdroFormats_.Add(enumFormat, (bool)mdroExtType.GetMethod("IsFileFolder", BindingFlags.Public |
                        BindingFlags.Static).Invoke(null, new object[] { enumFormat }));
                    }
                }
                else
                {
                    folderMdroFormats_.Add(format, MDROHelpers.IsFormatFolder(format));
                }
            }
            return folderMdroFormats_[format];
        }


        public static void AddTuple(this List<Tuple<string, string>> list, string key, string value)
        {
            list.Add(new Tuple<string, string>(key, value));
        }

    }

   


}
