using System;
using System.Linq;
using quasanix.msparser;

namespace quasanix.mascot_daemon
{
    /// <summary>
    /// Collected helper functions for parsing mascot.dat and other Mascot options
    /// </summary>
    public static class MascotHelpers
    {
        public static bool? IsDetailedSearchProgressAvailable(this string mascotVersionStr)
        {
            Version mascotVersion;
            // Version needs at least major.minor; an unparsable string gives null, not false.
            if (Version.TryParse(mascotVersionStr, out mascotVersion))
            {
                return mascotVersion.IsDetailedSearchProgressAvailable();
            }
            return null;
        }

        public static bool IsDetailedSearchProgressAvailable(this Version mascotVersion)
        {
            if (mascotVersion != null)
            {
                // Detailed progress available in 2.8.1 and above
                if (mascotVersion.Major > 2)
                {
                    return true;
                }
                if (mascotVersion.Major == 2)
                {
                    if (mascotVersion.Minor > 8)
                    {
                        return true;
                    }
                    if (mascotVersion.Minor == 8)
                    {
                        // A version with no build part has Build -1, so "2.8" counts as before
                        // 2.8.1.
                        if (mascotVersion.Build >= 1)
                        {
                            return true;
                        }
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// From a client response string, parses stage and step information from the response and if found
        /// sets the stage string and returns true
        /// </summary>
        /// <param name="clientResponse"></param>
        /// <param name="stage"></param>
        /// <param name="step"></param>
        /// <param name="incrementStep">If true, then increment the step by 1 before returning the result</param>
        /// <returns></returns>
        public static bool TryParseSearchStageAndStep(this string clientResponse, out string stage, out int step, bool incrementStep = true)
        {
            stage = null;
            // Step stays -1 when absent or not numeric; the last stage and step lines seen win.
            step = -1;
            if ((clientResponse != null) && (clientResponse.Contains("stage=")))
            {
                var responseLines = clientResponse.Split(new string[] { "\r\n", "\r", "\n" }, StringSplitOptions.None);
                for (int i = 0; i < responseLines.Length; i++)
                {
                    if (responseLines[i].StartsWith("stage="))
                    {
                        var seenStage = responseLines[i].Replace("stage=", "");
                        // "none" in any case leaves stage null, so the result is false.
                        if (!seenStage.ToLower().Equals("none"))
                        {
                            stage = seenStage;
                        }
                    }
                    else if (responseLines[i].StartsWith("step="))
                    {
                        if (!int.TryParse(responseLines[i].Replace("step=", ""), out step))
                        {
                            step = -1;
                        }
                        else if (incrementStep)
                        {
                            // The increment only applies to a parsed step, e.g. "step=0" gives 1.
                            step = step + 1;
                        }
                    }
                }
            }
            return stage != null;
        }

        /// <summary>
        /// Reads the mascot.dat file at the path supplied to lookup the supported file extensions
        /// in the SEARCH_SUBMIT_ACCEPTED_FILE_TYPES property
        /// </summary>
        /// <param name="mascotDatPath"></param>
        /// <param name="formats"></param>
        /// <returns></returns>
        public static bool TryGetSearchSubmitAcceptedFileTypes(this string mascotDatPath, out string[] formats)
        {
            formats = null;
            var mdat = new ms_datfile(mascotDatPath);
            var mascotOptions = mdat.getMascotOptions();
            var formatsString = mascotOptions.getSearchSubmitAcceptedFileTypes();
            if (!String.IsNullOrWhiteSpace(formatsString))
            {
                formats = formatsString.Split(',');
            }
            // False when the property is blank; a non-blank value always yields at least one
            // entry.
            return formats != null && formats.Length > 0;
        }


    }


}
