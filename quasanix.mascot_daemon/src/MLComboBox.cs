using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace quasanix.mascot_daemon
{
    /// <summary>
    /// Dynamic combobox that is used in the options controls for manipulating machine 
    /// learning adapter settings
    /// </summary>
    public class MLComboBox : ComboBox
    {
        public MachineLearningAdapter Adapter { get; private set; }

        public MLComboBox(MachineLearningAdapter adapter)
        {
            this.Adapter = adapter;
            // "(none)" is always index 0 and maps back to an empty SelectedValue.
            this.Items.Add("(none)");
            this.Items.AddRange(adapter.AllowedValues);
            if (!String.IsNullOrWhiteSpace(adapter.SelectedValue))
            {
                // If the saved value is not among the items, the setting is ignored and nothing is
                // selected.
                this.SelectedItem = adapter.SelectedValue;
            }
            else
            {
                this.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// Save the values selected by the user to the underlying adapter class value
        /// </summary>
        public void UpdateAdapterSelectedValue()
        {
            // Nothing selected is saved the same as "(none)".
            var selectedValue = this.SelectedItem == null ? "(none)" : this.SelectedItem.ToString();
            if (selectedValue != "(none)")
            {
                this.Adapter.SelectedValue = selectedValue;
            }
            else
            {
                this.Adapter.SelectedValue = String.Empty; // Won't be used by the router
            }
        }

    }
}
