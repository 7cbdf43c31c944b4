using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using quasanix.mascot_daemon;
using Xunit;

namespace CsTests
{
    /// <summary>Adapter option boxes on a panel (needs a display: run under Xvfb).</summary>
    public class WindowTests
    {
        static List<MachineLearningAdapter> Adapters()
        {
            return new List<MachineLearningAdapter>
            {
                new MachineLearningAdapter { AdapterName = "machine_learning_adapter:rescore", AdapterTitle = "Rescoring", AllowedValues = new[] { "fast", "exact" }, SelectedValue = "exact" },
                new MachineLearningAdapter { AdapterName = "machine_learning_adapter:rt", AdapterTitle = "Retention time", AllowedValues = new[] { "on", "off" } },
            };
        }

        [Fact]
        public void SetupMLAdapterOptions_puts_a_box_per_adapter_and_UpdateMLAdapterSettings_reads_the_choices()
        {
            var adapters = Adapters();
            using (var panel = new FlowLayoutPanel())
            {
                panel.SetupMLAdapterOptions(adapters);
                Assert.Equal(new[] { "Rescoring", "Retention time" }, panel.Controls.OfType<Label>().Select(l => l.Text));
                var boxes = panel.Controls.OfType<MLComboBox>().ToList();
                Assert.Equal("exact", boxes[0].SelectedItem);
                Assert.Equal("(none)", boxes[1].SelectedItem);
                Assert.True(panel.GetFlowBreak(boxes[0]));
                boxes[0].SelectedIndex = 0;
                boxes[1].SelectedItem = "off";
                panel.UpdateMLAdapterSettings();
                Assert.Equal(new[] { "", "off" }, adapters.Select(a => a.SelectedValue));
                Assert.Equal("\"machine_learning_adapter:rt=off\"", adapters.ToParameterSetString());
            }
        }

        [Fact]
        public void MLComboBox_offers_none_first_and_leaves_an_unknown_saved_value_unselected_which_saves_as_none()
        {
            var adapter = Adapters()[1];
            adapter.SelectedValue = "sometimes";
            using (var box = new MLComboBox(adapter))
            {
                Assert.Equal(new object[] { "(none)", "on", "off" }, box.Items.Cast<object>());
                Assert.Equal(-1, box.SelectedIndex);
                box.UpdateAdapterSelectedValue();
                Assert.Equal("", adapter.SelectedValue);
            }
        }
    }
}
