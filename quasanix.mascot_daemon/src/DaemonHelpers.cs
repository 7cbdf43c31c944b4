/*
 * Static helpers for the daemon cover CSV splitting, the Unimod classification list without its
 * cross-link entries, version comparison, machine learning adapter settings, and one-time prompts
 * to replace shipped default search parameters. ParseMachineLearningAdapterIni reads an INI file
 * into MachineLearningAdapter objects, using SplitCSV for each adapter's allowed values.
 * UpdateMachinLearningAdapterSettingsFromExportOptions then sets SelectedValue from a name/value
 * dictionary, and ToParameterSetString and ToExportString serialise those selections. The two
 * ShouldUpdate methods share dismissed.ini in the application data folder, each keeping its own
 * flag under the Settings section so its prompt is offered only once.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.NetworkInformation;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using MascotDataAccess;
using MascotLib;
using Debug = System.Diagnostics.Debug;

namespace quasanix.mascot_daemon
{
    /// <summary>
    /// Extension and utility methods with no instance state; the only shared data are the compiled
    /// CSV regex and the public classification string.
    /// </summary>
    public static class DaemonHelpers
    {
        /// <summary>
        /// Each match is an optional leading comma or start of input, followed by either a
        /// double-quoted field (with doubled quotes allowed inside) or a run of non-comma
        /// characters. For a,"b,c", the three matches are a, then ,"b,c", then a lone comma, which
        /// SplitCSV turns into a, b,c and an empty string.
        /// </summary>
        static Regex csvSplit_ = new Regex("(?:^|,)(\"(?:[^\"]+|\"\")*\"|[^,]*)",
        RegexOptions.Compiled);

        /// <summary>
        /// FileInfo resolves a relative path against the current directory before the root is
        /// taken, so "C:\data\x.raw" gives "C:\" and a relative path gives the root of the current
        /// drive.
        /// </summary>
        public static string GetDrive(string path)
        {
            return Path.GetPathRoot(new FileInfo(path).FullName);
        }

        /// <summary>
        /// A null list and an empty list both give false; otherwise the scan stops at the first
        /// element without a value and returns true.
        /// </summary>
        public static bool AnyNull(this List<int?> listOfNullables)
        {
            if (listOfNullables == null)
            {
                return false;
            }
            foreach (var item in listOfNullables)
            {
                if (!item.HasValue)
                    return true;
            }
            return false;
        }

        public static IEnumerable<string> SplitCSV(this string input)
        {
            if (!string.IsNullOrWhiteSpace(input))
            {
                // Each match keeps its leading comma, which is stripped first so the quote trims
                // can reach the field's outer quotes; doubled quotes inside a quoted field are
                // left as they are.
                foreach (Match match in csvSplit_.Matches(input))
                {
                    /// following trim functions only allowed when want first/last quotes removed from strings
                    yield return match.Value.TrimStart(',').TrimStart('"').TrimEnd('"');
                }
            }
            else
            {
                // Null or whitespace input yields one empty string rather than an empty sequence,
                // so callers always get at least one element.
                yield return string.Empty;
            }
        }


        /// <summary>
        /// These values should match MascotLib.DaemonParamsRow.UnimodClassificationsString_
        /// We omit the cross-link classifications for now as we cannot send multiple types in this way from the Daemon anyway.
        /// </summary>
        public static string UnimodClassificationsString_ = "Post-translational|Co-translational|Pre-translational|Chemical derivative|Artefact|N-linked glycosylation|O-linked glycosylation|Other glycosylation|Synth. pep. protect. gp.|Isotopic label|Non-standard residue|Multiple|Other|AA substitution|Cross-link|CID cleavable cross-link|Photo cleavable cross-link|Other cleavable cross-link";

        /// <summary>
        /// Filters the shared list case-insensitively on "cross-link"; with the current string, 18
        /// entries are split and the last 4 are dropped, leaving 14 joined by "|".
        /// </summary>
        public static string ValidUnimodClassificationString
        {
            get
            {
                List<string> validClassifications = new List<string>();
                foreach (string classification in SplitETClassifications(UnimodClassificationsString_))
                {
                    if (!classification.ToLower().Contains("cross-link"))
                    {
                        validClassifications.Add(classification);
                    }
                }
                return validClassifications.ToDelimitedString("|");
            }
        }


        /// <summary>
        /// The list is cleared first, so it holds only the non-cross-link classifications
        /// afterwards, each stored with itself as key and value. SortedList.Add throws on a
        /// duplicate key, so the source string must not repeat an entry.
        /// </summary>
        public static void SetupAllUnimodClassifications(this SortedList<string, string> allModClasses)
        {
            // wouldn't be able to add cross-link to list of mod types anyway, so we don't want to send it
            allModClasses.Clear();
            foreach (string classification in SplitETClassifications(UnimodClassificationsString_))
            {
                if (!classification.ToLower().Contains("cross-link"))
                {
                    allModClasses.Add(classification, classification);
                }
            }
        }

        /// <summary>
        /// Null or whitespace input yields nothing. Otherwise segments are returned exactly as
        /// split on '|', without trimming, and empty segments between adjacent bars are kept.
        /// </summary>
        public static IEnumerable<string> SplitETClassifications(string etClassificationsString)
        {
            if (string.IsNullOrWhiteSpace(etClassificationsString))
            {
                yield break;
            }
            foreach (string classification in etClassificationsString.Split('|'))
            {
                yield return classification;
            }
        }

        /// <summary> 
        /// Joins the specified values. 
        /// </summary> 
        /// <param name="values"> 
        /// The values. 
        /// </param> 
        /// <param name="delimiter"> 
        /// The delimiter. 
        /// </param> 
        public static string ToDelimitedString<T>(this IEnumerable<T> values, String delimiter = ",")
        {
            // Null values give an empty string. The delimiter is written before an item only when
            // the builder already has text, so none comes before the first item or after the last.
            var sb = new StringBuilder();
            if (values != null)
                foreach (T val in values)
                {
                    if (sb.Length > 0)
                        sb.Append(delimiter);
                    sb.Append(val);
                }
            return sb.ToString();
        }

        /// <summary>
        /// Returns true if the version is newer than or the same as the arguments to this function in the order
        /// of major, minor, running, revision
        /// </summary>
        /// <param name="version"></param>
        /// <param name="major"></param>
        /// <param name="minor"></param>
        /// <param name="running"></param>
        /// <param name="revision"></param>
        /// <returns></returns>
        public static bool? IsNewerThanOrTheSame(this Version version, int major, int minor = -1, int running = -1, int revision = -1)
        {
            // Levels are compared from major downwards, and the first level that differs decides
            // the result. An argument of -1 stops the comparison there and counts as equal, so
            // 2.7.5 against major 2, minor 7 gives true without looking at the build. Version
            // reports -1 for an unset Build or Revision, so new Version("2.7") checked against
            // running 0 gives false.
            try
            {
                if (version.Major < major)
                    return false;

                if (version.Major > major)
                    return true;

                if (minor == -1)
                    return true;

                if (version.Minor < minor)
                    return false;

                if (version.Minor > minor)
                    return true;

                if (running == -1)
                    return true;

                if (version.Build < running)
                    return false;

                if (version.Build > running)
                    return true;

                if (revision == -1)
                    return true;

                //both are the same
                if (version.Revision > revision)
                    return true;

                // Reached only when major, minor and build all match, so an equal revision falls
                // through to true.
                if (version.Revision < revision)
                    return false;

                return true;
            }
            catch
            {
                // A null version throws a NullReferenceException on the first comparison; it is
                // caught here and turned into null, which callers must treat as unknown.
                return null;
            }
        }


        /// <summary>
        /// A missing file gives an empty list rather than an exception.
        /// </summary>
        public static List<MachineLearningAdapter> ParseMachineLearningAdapterIni(string path)
        {
            //section ::= <section_header> <valid_allowed_value>+
            //section_header ::= [<adapter_name>]
            //adapter_name ::= `machine_learning_adapter:` <plugin_name>
            //plugin_name ::= any character except ']' character
            //valid_allowed_value ::= <comment_string>? <line_terminator> <title_string> <line_terminator> <allowed_values>
            //allowed_values ::= (<plugin_string> `;`)+ <plugin_string>
            //plugin_string ::= <display_name> <whitespace>* `=` <whitespace>* <value>
            //display_name ::= any character except white_space
            //value ::= `"` any_character `"`

            List<MachineLearningAdapter> adapters = new List<MachineLearningAdapter>();
            // This placeholder is never added to the list, so title or values lines that appear
            // before the first section header are read into it and then lost.
            var mla = new MachineLearningAdapter();
            if (File.Exists(path))
            {
                using (TextReader reader = new StreamReader(File.OpenRead(path)))
                {
                    string line;
                    while ((line = reader.ReadLine()) != null)
                    {
                        //section
                        if (line.StartsWith("[") && line.EndsWith("]"))
                        {
                            // The adapter is added to the list before its fields are filled, and
                            // later title and values lines update it through mla. The name is the
                            // text between the brackets, so "[machine_learning_adapter:x]" is
                            // stored with its prefix intact.
                            mla = new MachineLearningAdapter();
                            adapters.Add(mla);
                            mla.AdapterName = line.Substring(1, line.Length - 2);
                        }
                        //allowed values
                        else if (line.Contains("="))
                        {
                            // Only lines that start exactly with "title=" or "values=" are used;
                            // other lines containing '=' and lines without it, such as comments
                            // and blank lines, are ignored. A later line of the same kind in a
                            // section overwrites the earlier one.
                            if (line.StartsWith("title="))
                            {
                                line = line.Replace("title=", "");
                                // Replace removes every occurrence of the prefix, and then every
                                // double quote is removed from what is left.
                                mla.AdapterTitle = line.Replace("\"", string.Empty);
                            }
                            else if (line.StartsWith("values="))
                            {
                                line = line.Replace("values=", "");
                                // SplitCSV keeps quoted items whole, so values=x,"y,z" gives the
                                // two allowed values x and y,z.
                                mla.AllowedValues = line.SplitCSV().ToArray();
                            }
                        }
                    }
                }
            }

            return adapters;
        }


        /// <summary>
        /// Returns a string that can be used to set the ML_PARAMETERS in the daemon params table serialisation record.
        /// </summary>
        /// <param name="adapters"></param>
        /// <returns></returns>
        public static string ToParameterSetString(this List<MachineLearningAdapter> adapters)
        {
            // Adapters with no selection or with "(none)" are skipped. Each kept pair is wrapped
            // in double quotes and the pairs are joined by commas, so A=1, B=(none) and C=2 become
            // "A=1","C=2". An empty or null list gives an empty string.
            var sb = new StringBuilder();
            if (adapters != null && adapters.Count > 0)
            {
                foreach (var adapter in adapters)
                {
                    if (!string.IsNullOrEmpty(adapter.SelectedValue)
                        && !adapter.SelectedValue.Equals("(none)"))
                    {
                        if (sb.Length > 0)
                            sb.Append(",");
                        sb.AppendFormat("\"{0}={1}\"", adapter.AdapterName, adapter.SelectedValue);
                    }
                }
            }

            return sb.ToString();
        }


        /// <summary>
        /// Given a dictionary of adapter names/values (from a SELECTTASK reply), update 
        /// the current setting of each ML adapter to match
        /// </summary>
        /// <param name="adapters"></param>
        /// <param name="exportDict"></param>
        public static void UpdateMachinLearningAdapterSettingsFromExportOptions(this List<MachineLearningAdapter> adapters, Dictionary<string, string> exportDict)
        {
            // Each dictionary key is matched to the first adapter with exactly that name
            // (case-sensitive), and keys with no matching adapter are ignored. A value is applied
            // only when it exactly equals one of the adapter's allowed values; otherwise the
            // current SelectedValue is kept.
            if (adapters != null && exportDict != null)
            {
                foreach (var adapterName in exportDict.Keys)
                {
                    var adapter = adapters.Where(a => a.AdapterName == adapterName).FirstOrDefault();
                    if (adapter != null)
                    {
                        var value = exportDict[adapterName];
                        var valueFound = false;

                        for (int i = 0; i < adapter.AllowedValues.Length && !valueFound; i++)
                        {
                            if (adapter.AllowedValues[i] == value)
                            {
                                adapter.SelectedValue = value;
                                valueFound = true;
                            }
                        }
                    }
                }
            }
        }



        /// <summary>
        /// Returns the selected adapter settings as name=value pairs, each followed by '&amp;', for the export options.
        /// </summary>
        /// <param name="adapters"></param>
        /// <returns></returns>
        public static string ToExportString(this List<MachineLearningAdapter> adapters)
        {
            // The skip rule is the same as in ToParameterSetString, but every pair is followed by
            // '&', including the last, so A=1 and C=2 give A=1&C=2&.
            var sb = new StringBuilder();
            if (adapters != null && adapters.Count > 0)
            {
                foreach (var adapter in adapters)
                {
                    if (!string.IsNullOrEmpty(adapter.SelectedValue)
                        && !adapter.SelectedValue.Equals("(none)"))
                    {
                        sb.AppendFormat("{0}={1}&", adapter.AdapterName, adapter.SelectedValue);
                    }
                }
            }

            return sb.ToString();
        }



        /// <summary>
        /// The result is true when the caller should write a fresh default.par. That happens when
        /// the file is missing, or when it matches the expected old text line for line and the user
        /// agrees, in which case the existing file is first moved to a backup. An earlier
        /// dismissal, any edited line or a "No" answer gives false.
        /// </summary>
        public static bool ShouldUpdateDefaultParFile(string pathToDefault, string myAppDataPath)
        {
            IniFile dismissed = new IniFile(Path.Combine(myAppDataPath, "dismissed.ini"), true);
            try
            {
                if (dismissed.ReadInt("update_default_par", "Settings", 0) == 1)
                {
                    return false;
                }
                if (!File.Exists(pathToDefault))
                {
                    return true;
                }
                var actuals = File.ReadAllLines(pathToDefault);
                // The expected text is split on Environment.NewLine, so on Windows each "\r\n"
                // separates lines and empty entries are discarded before comparison.
                var expecteds = ("COM=<taskname> (<parameters>), submitted from Daemon on <localhost>\r\n" +
                    "SEG=\r\n" +
                    "TOL=0.6\r\n" +
                    "TOLU=Da\r\n" +
                    "ITOL=0.6\r\n" +
                    "ITOLU=Da\r\n" +
                    "PFA=1\r\n" +
                    "DB=SwissProt\r\n" +
                    "MODS=\r\n" +
                    "MASS=Monoisotopic\r\n" +
                    "CLE=Trypsin\r\n" +
                    "SEARCH=MIS\r\n" +
                    "USERNAME=<mascot_user_full_name>\r\n" +
                    "USEREMAIL=<mascot_user_email>\r\n" +
                    "CHARGE=2+ and 3+\r\n" +
                    "REPORT=0\r\n" +
                    "FORMAT=Mascot generic\r\n" +
                    "IT_MODS=Oxidation (M)\r\n" +
                    "TAXONOMY=All entries\r\n" +
                    "INSTRUMENT=Default").Split(new string[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries);
                // The line counts must match before any line is compared; a file with an extra or
                // missing line is treated as edited and gives false without a prompt.
                if (expecteds.Length == actuals.Length)
                {
                    for (int i = 0; i < expecteds.Length; i++)
                    {
                        if (expecteds[i] != actuals[i])
                        {
                            return false;
                        }
                    }
                    if (MessageBox.Show("Shipped default search parameters have been changed in this release of Mascot Daemon." + Environment.NewLine + "Do you wish to update your local default.par file?",
                        "Mascot Daemon", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                    {
                        var backupPath = pathToDefault + ".bak";
                        int i = 0;
                        // Backup names are tried in order as .bak, then .bak.1, .bak.2 and so on;
                        // if .bak and .bak.1 already exist, the file is moved to .bak.2.
                        while (File.Exists(backupPath))
                        {
                            i++;
                            backupPath = pathToDefault + ".bak." + i.ToString();
                        }
                        File.Move(pathToDefault, backupPath);
                        MessageBox.Show("Existing default parameter set has been backed up to " + backupPath, "Mascot Daemon",
                            MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        return true;
                    }
                }
                return false;
            }
            finally
            {
                // The finally block runs on every return and also after an exception, such as a
                // failed File.Move, so the flag becomes 1 after the first call whatever the
                // outcome, and later calls return false at once.
                if (dismissed.ReadInt("update_default_par", "Settings", 0) == 0)
                {
                    dismissed.WriteInt("update_default_par", 1, "Settings");
                }
            }
        }

        /// <summary>
        /// Uses its own dismissed.ini flag, separate from the default.par one. A null row gives
        /// true. Otherwise the user is asked only when DECOY and TARGET_FDR_PERCENT are both empty
        /// or "0", CROSSLINKING is empty and DB is exactly "SwissProt"; on "Yes" the row is passed
        /// to table.Delete and true is returned.
        /// </summary>
        public static bool ShouldUpdateDefaultDefaultRow(this DaemonParamsTable table, DaemonParamsRow defaultRow, string myAppDataPath)
        {
            IniFile dismissed = new IniFile(Path.Combine(myAppDataPath, "dismissed.ini"), true);
            try
            {
                if (dismissed.ReadInt("update_default_par_row", "Settings", 0) == 1)
                {
                    return false;
                }
                if (defaultRow == null)
                {
                    return true;
                }
                if (defaultRow.DECOY == "0" || string.IsNullOrWhiteSpace( defaultRow.DECOY))
                {
                    if (defaultRow.TARGET_FDR_PERCENT == "0" || string.IsNullOrWhiteSpace(defaultRow.TARGET_FDR_PERCENT))
                    {
                        if (string.IsNullOrWhiteSpace(defaultRow.CROSSLINKING) && defaultRow.DB == "SwissProt")
                        {
                            if (MessageBox.Show("Shipped default search parameters have been changed in this release of Mascot Daemon." + Environment.NewLine + "Do you wish to update your local settings?",
                                        "Mascot Daemon", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                            {
                                table.Delete(defaultRow);
                                return true;
                            }
                        }
                    }
                }
                return false;
            }
            finally
            {
                // As in ShouldUpdateDefaultParFile, the flag is set after the first call whatever
                // the outcome, so this prompt is offered at most once.
                if (dismissed.ReadInt("update_default_par_row", "Settings", 0) == 0)
                {
                    dismissed.WriteInt("update_default_par_row", 1, "Settings");
                }
            }
        }
    }

    /// <summary>
    /// SelectedValue starts as an empty string, so both serialisers skip a new adapter until a
    /// value is set. AllowedValues stays null until a values= line is parsed for that adapter.
    /// </summary>
    public class MachineLearningAdapter
    {
        public string AdapterName { get; set; }

        public string SelectedValue { get; set; } = string.Empty;

        public string AdapterTitle { get; set; }

        public string[] AllowedValues { get; set; }


    }

}
