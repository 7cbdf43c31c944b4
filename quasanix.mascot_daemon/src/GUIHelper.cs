using System;
using System.Text;
using MascotDataAccess;
using MascotLib;
using System.Linq;
using System.Windows.Forms;
using System.Collections.Generic;
using System.IO;
using quasanix.msparser;

namespace quasanix.mascot_daemon
{
    public static class GUIHelper
    {
        public static void AddClickEventHandler(this ToolStripMenuItem menu, EventHandler handler)
        {
            menu.Click += handler;
        }

        /// <summary>
        /// Returns one entry per selected row in selection order, which may include nulls; an empty
        /// selection gives an empty list.
        /// </summary>
        public static List<int?> ExtractSelectedTaskUIDSFromStatusListView(this ListView statusView)
        {
            List<int?> taskIds = new List<int?>();
            foreach (ListViewItem lvi in statusView.SelectedItems)
            {
                // A null entry is kept for each row whose Date column does not start with a number
                // and colon, so the list always has one entry per selected row.
                taskIds.Add(ExtractTaskUIDFromStatusListViewItem(lvi));
            }
            return taskIds;
        }

        /// <summary>
        /// Change the list of selected modification classifications to match those in cfgvalue
        /// </summary>
        /// <param name="selectedClasses"></param>
        /// <param name="allModClasses"></param>
        /// <param name="etClasses"></param>
        public static void LoadSelectedETModsFromParameterSet(this List<string> selectedClasses, SortedList<string, string> allModClasses,
            string etClasses)
        {
            // The list is replaced, not merged, so classes selected earlier but absent from
            // etClasses are dropped.
            selectedClasses.Clear();
            foreach (var mc in DaemonHelpers.SplitETClassifications(etClasses))
            {
                // Unknown classes are still added after the warning, so the selection can hold
                // names that allModClasses lacks.
                if (!allModClasses.ContainsKey(mc))
                {
                    MessageBox.Show("Warning: Modification class " + mc + " is not currently available", "Mascot Daemon", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
                selectedClasses.Add(mc);
            }
        }

        /// <summary>
        /// For each machine learning adapter specified, set the selected values to match those
        /// specified in the paramValues string which will be a CSV list of adapter=value pairs
        /// </summary>
        /// <param name="adapters"></param>
        /// <param name="paramValues"></param>
        public static void LoadMLAdapterSettingsFromParameterSet(this List<MachineLearningAdapter> adapters, string paramValues)
        {
            // No adapters selected to start with so clear all the values
            foreach (var adapter in adapters)
            {
                adapter.SelectedValue = "";
            }
            // Now set any adapters that are needed
            foreach (var keyValue in DaemonHelpers.SplitCSV(paramValues))
            {
                // Only the first '=' separates the name; the value is taken by removing "name=" so
                // values that contain '=' survive, e.g. "a=x=y" gives adapter "a" and value "x=y".
                var nameAndValue = keyValue.Split('=');
                // Names are matched exactly and case-sensitively; with duplicate adapter names
                // only the first is set.
                MachineLearningAdapter adapter = adapters.Where(a => a.AdapterName == nameAndValue[0]).FirstOrDefault();
                if (adapter != null)
                {
                    var allowedValues = new HashSet<string>(adapter.AllowedValues);
                    // Replace removes every occurrence of "name=", not just the leading one, so a
                    // value that repeats that text is shortened too.
                    var storedValue = keyValue.Replace(nameAndValue[0] + "=", "");
                    // A value outside AllowedValues leaves the adapter at the empty value set
                    // above, meaning no selection.
                    if (allowedValues.Contains(storedValue))
                    {
                        adapter.SelectedValue = storedValue;
                    }
                    else
                    {
                        MessageBox.Show("Parameter set specifies unavailable value '" + storedValue + "' for machine learning adapter '" + nameAndValue[0] + "'.", "Mascot Daemon", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    }
                }
                else
                {
                    MessageBox.Show("Machine learning adapter '" + nameAndValue[0] + "' specified in parameter set is not available.", "Mascot Daemon", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
        }

        /// <summary>
        /// Returns the task UID stored in the tree node's name
        /// </summary>
        /// <param name="node"></param>
        /// <returns></returns>
        public static int? GetTaskUID(this TreeNode node)
        {
            TreeNode taskNode = node;
            int? taskUID = null;
            // A result node belongs to its parent task node, so the UID is read from the parent.
            if (taskNode.Name.StartsWith("result_"))
            {
                taskNode = node.Parent;
            }
            if (taskNode.Name.StartsWith("task_"))
            {
                // Skips the five characters of "task_"; e.g. "task_42" gives 42, while "task_abc"
                // gives null.
                string uid = taskNode.Name.Substring(5);
                int taskUIDAsInt = -1;
                if (int.TryParse(uid, out taskUIDAsInt))
                {
                    taskUID = taskUIDAsInt;
                }
            }
            return taskUID;
        }

        /// <summary>
        /// Returns the filter options used by the specified task UID
        /// </summary>
        /// <param name="taskUID"></param>
        /// <param name="dbConnectionString"></param>
        /// <param name="dbEngine"></param>
        /// <returns></returns>
        public static string GetTaskFilterOptions(this int taskUID, string dbConnectionString, int dbEngine)
        {
            // Opens a new connection per call and always disposes it, even when GetTask throws.
            var db = new MascotDBConnection(dbConnectionString, dbEngine);
            try
            {
                var dt = new DaemonTaskTable(ref db);
                var task = dt.GetTask(taskUID);
                if (task != null)
                {
                    return task.filter_options;
                }
            }
            finally
            {
                db.Dispose();
            }
            // An unknown task gives an empty string rather than null.
            return String.Empty;
        }

        /// <summary>
        /// Returns the twelfth comma-separated field of the task's filter options, or an empty
        /// string when the options are blank or have fewer than twelve fields.
        /// </summary>
        public static string GetTaskQuantRange(this int taskUID, string dbConnectionString, int dbEngine)
        {
            var filterOptions = taskUID.GetTaskFilterOptions(dbConnectionString, dbEngine);
            if (!String.IsNullOrWhiteSpace(filterOptions))
            {
                var options = filterOptions.Split(',');
                if (options.Length >= 12)
                {
                    return options[11];
                }
            }
            return String.Empty;
        }

        /// <summary>
        /// Based on the current selection in the node and the status list view, returns the details of
        /// the taskuid, parameter set file and result id that would be needed to build a sample map
        /// </summary>
        /// <param name="node"></param>
        /// <param name="lvStatus">The listview that holds the current status list</param>
        /// <param name="dbConnectionString"></param>
        /// <param name="dbEngine"></param>
        /// <param name="taskuid"></param>
        /// <param name="parFile"></param>
        /// <param name="taskLabel"></param>
        /// <param name="resultids"></param>
        /// <returns></returns>
        public static bool TryGetTaskSampleMapDetailsForNode(this TreeNode node, ListView lvStatus, string dbConnectionString, int dbEngine,
            out int? taskuid, out string parFile, out string taskLabel, out List<int> resultids)
        {
            taskuid = null;
            parFile = null;
            resultids = new List<int>();
            taskLabel = null;
            // A result node yields only its own result id; a name with a non-numeric suffix yields
            // an empty id list but still goes on to look up the task.
            if (node.Name.StartsWith("result_"))
            {
                // Retrieve the result identifier
                int rid = 0;
                if (int.TryParse(node.Name.Substring("result_".Length), out rid))
                {
                    resultids.Add(rid);
                }
            }
            else if (node.Name.StartsWith("task_"))
            {
                // If no items are selected then set the resultid to -1
                // this tells the datasetdescription function which result ids to use - if -1 it uses all
                var db = new MascotDBConnection(dbConnectionString, dbEngine);
                try
                {
                    // With rows selected, each row's file name in column 7 is matched to
                    // result_url; rows with no match add nothing, so the list can be shorter than
                    // the selection.
                    if (lvStatus.SelectedItems.Count > 0)
                    {
                        DaemonResultTable resultsTable = new DaemonResultTable(ref db);
                        resultsTable.Reload();
                        foreach (ListViewItem lvi in lvStatus.SelectedItems)
                        {
                            var filename = lvi.SubItems[7].Text;
                            foreach (DaemonResultRow resultRow in resultsTable)
                            {
                                if (resultRow.result_url == filename)
                                {
                                    // Assumes result_number is set for any row whose URL matches;
                                    // a null there throws.
                                    resultids.Add(resultRow.result_number.Value);
                                    break;
                                }
                            }
                        }
                    }
                    else
                    {
                        // -1 means all results of the task.
                        resultids.Add(-1);
                    }
                }
                finally
                {
                    db.Dispose();
                }
            }
            // Works for both result and task nodes because GetTaskUID climbs from a result to its
            // task.
            taskuid = node.GetTaskUID();
            if (taskuid != null)
            {
                // Retrieve the parameter set name - do this on the file name only to avoid issues with
                // different paths for the same filename
                var db = new MascotDBConnection(dbConnectionString, dbEngine);
                try
                {
                    DaemonTaskTable taskTable = new DaemonTaskTable(ref db);
                    // Reload must return rows before GetTask is used; if the task is missing, task
                    // is null and reading its fields throws.
                    if (taskTable.Reload() > 0)
                    {
                        DaemonTaskRow task = taskTable.GetTask(taskuid.Value);
                        parFile = Path.GetFileName(task.parameter_set);
                        taskLabel = task.task_label;
                    }
                }
                finally
                {
                    db.Dispose();
                }
            }
            // Success needs both a task UID and a non-blank parameter set file name; a missing
            // result id does not cause failure.
            return taskuid != null && !String.IsNullOrWhiteSpace(parFile);
        }

        /// <summary>
        /// Returns true if PERCOLATE is set in the parameter set that was used
        /// by the specified task
        /// </summary>
        /// <param name="taskUID"></param>
        /// <param name="dbConnectionString"></param>
        /// <param name="dbEngine"></param>
        /// <returns></returns>
        public static bool IsTaskPercolateSet(int taskUID, string dbConnectionString, int dbEngine)
        {
            MascotDBConnection mdb = null;
            try
            {
                mdb = new MascotDBConnection(dbConnectionString, dbEngine);
                DaemonTaskTable dt = new DaemonTaskTable(ref mdb);
                DaemonTaskRow taskRow = dt.GetTask(taskUID);
                string parset = String.Empty;
                // The parameter set is read either from a local file or from the parameters table,
                // depending on the global setting.
                if (Utilities.g_bparametersFromFile)
                {
                    parset = Utilities.GetLocalName(taskRow.parameter_set);
                }
                else
                {
                    parset = taskRow.parameter_set;
                }
                if (Utilities.g_bparametersFromFile)
                {
                    if (!File.Exists(parset))
                    {
                        // Can't find the file so treat it as not set
                        return false;
                    }
                    using (StreamReader sr = new StreamReader(parset))
                    {
                        string line = null;
                        while ((line = sr.ReadLine()) != null)
                        {
                            // Only the first matching PERCOLATE line counts, and only an exact "1"
                            // after '=' means set; spaces around the value make it false.
                            var items = line.Split('=');
                            if ((items.Length > 1) && (items[0] == "PERCOLATE"))
                            {
                                return (items[1] == "1");
                            }
                        }
                    }
                }
                else
                {
                    DaemonParamsTable paramsTable = new DaemonParamsTable(ref mdb);
                    DaemonParamsRow paramsRow = paramsTable.GetParameterSetWithLabel(parset);
                    if (paramsRow != null)
                    {
                        foreach (var fieldName in paramsRow.FieldNames)
                        {
                            DaemonDataField field = paramsRow[fieldName];
                            if (field.Value != null)
                            {
                                if (field.Name == "PERCOLATE")
                                {
                                    return field.Value.ToString() == "1";
                                }
                            }
                        }
                    }
                }
            }
            finally
            {
                // Close runs whether the lookup returns early or throws; a constructor failure
                // leaves mdb null.
                if (mdb != null)
                {
                    mdb.Close();
                }
            }
            // Missing parameter set, missing field or any other value all mean false.
            return false;

        }

        /// <summary>
        /// Returns the taskUID encoded in the status listview item text
        /// The TaskUID is taken from the Date column and is assumed to begin
        /// with an integer followed by a ':'
        /// </summary>
        /// <param name="item"></param>
        /// <returns></returns>
        public static int? ExtractTaskUIDFromStatusListViewItem(this ListViewItem item)
        {
            if (item != null)
            {
                // The Date column is SubItems[1]; text with no ':' gives null even if it is
                // numeric.
                string[] dateParts = item.SubItems[1].Text.Split(':');
                if (dateParts.Length > 1)
                {
                    int taskUID = 0;
                    if (int.TryParse(dateParts[0], out taskUID))
                    {
                        return taskUID;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// From the complete list of modification classes and the currently selected classes
        /// available, set up the tooltip text to give an indication of what classes are being searched
        /// </summary>
        /// <param name="cmdParamETModClasses"></param>
        /// <param name="tips"></param>
        /// <param name="selectedClasses"></param>
        public static void SetETModClassesTooltip(this Button cmdParamETModClasses, ToolTip tips, List<string> selectedClasses)
        {
            tips.SetToolTip(cmdParamETModClasses, null);
            var allClasses = new List<string>(DaemonHelpers.SplitETClassifications(DaemonHelpers.ValidUnimodClassificationString));
            StringBuilder sbToolTip = new StringBuilder();
            // An empty selection is treated as all classes and the caller's list is filled in
            // place, so it is changed by this call.
            if (selectedClasses.Count == 0)
            {
                // No classes are selected, so really all the classes are selected, so default to this state
                selectedClasses.AddRange(DaemonHelpers.SplitETClassifications(DaemonHelpers.ValidUnimodClassificationString));
            }
            if (selectedClasses.Count > 0)
            {
                sbToolTip.AppendFormat("Selected modification classes:{0}{0}", Environment.NewLine);
                sbToolTip.Append(DaemonHelpers.ToDelimitedString(selectedClasses, Environment.NewLine));
            }
            // The excluded section only appears when some valid class is not selected; errors
            // while listing them are ignored so a tooltip is still set.
            if (selectedClasses.Count < allClasses.Count)
            {
                sbToolTip.AppendFormat("{0}{0}Excluded modification classes:{0}{0}", Environment.NewLine);
                try
                {
                    sbToolTip.Append(DaemonHelpers.ToDelimitedString(allClasses.Where(mc => !selectedClasses.Contains(mc)), Environment.NewLine));
                }
                catch
                {
                }
            }
            tips.SetToolTip(cmdParamETModClasses, sbToolTip.ToString());            
        }

        /// <summary>
        /// Based on the currently selected features, set up the tooltip text to give an indication of what features
        /// machine learning features are being selected
        /// </summary>
        /// <param name="cmdParamMLAdapter"></param>
        /// <param name="tips"></param>
        /// <param name="adapters"></param>
        public static void SetMLAdapterFeaturesTooltip(this Button cmdParamMLAdapter, ToolTip tips, List<MachineLearningAdapter> adapters)
        {
            tips.SetToolTip(cmdParamMLAdapter, null);
            var sb = new StringBuilder();

            sb.AppendLine("Selected features:");
            sb.AppendLine("Features calculated by Mascot");
            // Adapters with a blank SelectedValue are treated as not selected and left out.
            var selectedAdapters = new List<MachineLearningAdapter>(adapters.Where(a => !String.IsNullOrWhiteSpace(a.SelectedValue)));
            if (selectedAdapters.Count > 0)
            {
                foreach (var adapter in selectedAdapters)
                {
                    sb.AppendLine(String.Format("{0}: {1}", adapter.AdapterTitle, adapter.SelectedValue));
                }
            }
            tips.SetToolTip(cmdParamMLAdapter, sb.ToString());
        }

        /// <summary>
        /// Given a combo box, set the drop down width to fit the longest item
        /// </summary>
        /// <param name="myCombo"></param>
        public static void ResizeDropdownWidth(this ComboBox myCombo)
        {
            // Every item must be a string; an empty item list makes Max throw.
            myCombo.DropDownWidth = myCombo.Items.Cast<string>().Max(x => TextRenderer.MeasureText(x, myCombo.Font).Width);
        }

        /// <summary>
        /// Add the controls need to manage selected machine learning options to the supplied panel
        /// </summary>
        /// <param name="panel">The panel to update</param>
        /// <param name="adapters">The list of available adapters</param>
        public static void SetupMLAdapterOptions(this FlowLayoutPanel panel, List<MachineLearningAdapter> adapters)
        {
            foreach (var adapter in adapters)
            {
                MLComboBox cbValues = new MLComboBox(adapter);                
                cbValues.ResizeDropdownWidth();
                // The box is sized to its widest item so no value is cut off in the closed
                // control.
                cbValues.Width = cbValues.DropDownWidth;
                Label label = new Label
                {
                    Text = adapter.AdapterTitle,
                    Width = 200,
                    Height = 25,
                    TextAlign = System.Drawing.ContentAlignment.MiddleRight,
                    Anchor = AnchorStyles.Top | AnchorStyles.Left
                };
                panel.Controls.Add(label);
                panel.Controls.Add(cbValues);
                // The break after each combo box keeps each label and its box on one row.
                panel.SetFlowBreak(cbValues, true);
            }
        }

        /// <summary>
        /// For the currently selected items in the panel, update the machine learning adapter classes
        /// so that they reflect the selection the user has currently made
        /// </summary>
        /// <param name="panel"></param>
        public static void UpdateMLAdapterSettings(this FlowLayoutPanel panel)
        {
            foreach (Control control in panel.Controls)
            {
                // Labels and other controls are skipped; only MLComboBox carries an adapter.
                if (control is MLComboBox)
                {
                    (control as MLComboBox).UpdateAdapterSelectedValue();
                }
            }
        }

        /// <summary>
        /// Record that the message with specified key should no longer be shown to the current user
        /// </summary>
        /// <param name="key">Message key</param>
        /// <param name="appDataFolder">Folder to save the result to</param>
        public static void RecordDoNoShowAgain(string key, string appDataFolder)
        {
            // The file is created with a Settings section if missing; keys are prefixed with the
            // user name so each Windows user's dismissals are kept apart.
            IniFile iniFile = new IniFile(Path.Combine(appDataFolder, "dismissed.ini"), true);
            iniFile.WriteKey(String.Format("{0}_{1}", Environment.UserName, key), "1", "Settings");
        }

        /// <summary>
        /// Checks to see if the message is dismissed, this would be from a previous use of Mascot Daemon GUI
        /// </summary>
        /// <param name="key">Message key value</param>
        /// <param name="appDataFolder">Folder that contains the ini file</param>
        /// <returns>True if the message has been dimissed by the user</returns>
        public static bool IsMessageDismissed(string key, string appDataFolder)
        {
            IniFile iniFile = new IniFile(Path.Combine(appDataFolder, "dismissed.ini"), true);
            // Only a stored value of 1 counts as dismissed; a missing key reads as 0.
            return iniFile.ReadInt(String.Format("{0}_{1}", Environment.UserName, key), "Settings", 0) == 1;
        }
    }
}
