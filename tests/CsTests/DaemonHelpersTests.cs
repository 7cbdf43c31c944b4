using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using quasanix.mascot_daemon;
using Xunit;

namespace CsTests
{
    /// <summary>Parameter-set parsing, version checks and machine-learning adapters of DaemonHelpers.</summary>
    public class DaemonHelpersTests
    {
        [Fact]
        public void SplitCSV_and_SplitETClassifications_split_a_parameter_set()
        {
            Assert.Equal(new[] { "machine_learning_adapter:a=x,y", "b=2" }, "\"machine_learning_adapter:a=x,y\",\"b=2\"".SplitCSV());
            Assert.Equal(new[] { "Artefact", "Chemical derivative" }, DaemonHelpers.SplitETClassifications("Artefact|Chemical derivative"));
        }

        [Fact]
        public void Splitting_keeps_empty_fields_and_drops_cross_links()
        {
            Assert.Equal(new[] { "" }, " ".SplitCSV());
            Assert.Equal(new[] { "a", "", "b" }, "a,,b".SplitCSV());
            Assert.Equal(new[] { "a \"\"b\"\" c" }, "\"a \"\"b\"\" c\"".SplitCSV());
            Assert.Empty(DaemonHelpers.SplitETClassifications("  "));
            Assert.Equal(new[] { "a", "", "b" }, DaemonHelpers.SplitETClassifications("a||b"));
            var valid = DaemonHelpers.ValidUnimodClassificationString.Split('|');
            Assert.Contains("Artefact", valid);
            Assert.DoesNotContain(valid, c => c.ToLower().Contains("cross-link"));
            var classes = new SortedList<string, string> { { "stale", "stale" } };
            classes.SetupAllUnimodClassifications();
            Assert.Equal(valid.OrderBy(c => c, StringComparer.Ordinal), classes.Keys.OrderBy(c => c, StringComparer.Ordinal));
        }

        [Theory]
        [InlineData("1.9.9.9", 2, -1, -1, -1, false)]
        [InlineData("3.0", 2, 9, 9, 9, true)]
        [InlineData("2.8", 2, 8, -1, -1, true)]
        [InlineData("2.8", 2, 8, 0, -1, false)]
        [InlineData("2.8.1", 2, 8, 1, -1, true)]
        [InlineData("2.8.1.5", 2, 8, 1, 6, false)]
        [InlineData("2.8.1.6", 2, 8, 1, 6, true)]
        public void IsNewerThanOrTheSame_stops_at_the_first_unset_part(string version, int major, int minor, int running, int revision, bool expected)
        {
            Assert.Equal(expected, new Version(version).IsNewerThanOrTheSame(major, minor, running, revision));
        }

        [Fact]
        public void Version_checks_of_missing_or_malformed_versions()
        {
            Assert.Null(((Version)null).IsNewerThanOrTheSame(2));
            Assert.False(DistillerHelpers.IsDistillerVersionNewerOrTheSame("2.7.9", 2, 8));
            Assert.ThrowsAny<Exception>(() => DistillerHelpers.IsDistillerVersionNewerOrTheSame("two", 2));
        }

        const string AdaptersIni =
            "; adapters the server offers\n" +
            "[machine_learning_adapter:rescore]\n" +
            "title=\"Rescoring model\"\n" +
            "values=fast,\"slow, exact\"\n" +
            "[machine_learning_adapter:rt]\n" +
            "title=Retention time\n" +
            "values=on,off\n";

        [Fact]
        public void ParseMachineLearningAdapterIni_gives_adapters_whose_selection_becomes_the_parameter_string()
        {
            using (var dir = new TempFolder())
            {
                var adapters = DaemonHelpers.ParseMachineLearningAdapterIni(dir.File("adapters.ini", AdaptersIni));
                Assert.Equal(new[] { "machine_learning_adapter:rescore", "machine_learning_adapter:rt" }, adapters.Select(a => a.AdapterName));
                Assert.Equal("Rescoring model", adapters[0].AdapterTitle);
                Assert.Equal(new[] { "fast", "slow, exact" }, adapters[0].AllowedValues);
                adapters[0].SelectedValue = "slow, exact";
                adapters[1].SelectedValue = "on";
                Assert.Equal("\"machine_learning_adapter:rescore=slow, exact\",\"machine_learning_adapter:rt=on\"", adapters.ToParameterSetString());
            }
        }

        [Fact]
        public void Adapter_selections_skip_none_and_ignore_unknown_values()
        {
            Assert.Empty(DaemonHelpers.ParseMachineLearningAdapterIni(Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".ini")));
            using (var dir = new TempFolder())
            {
                var adapters = DaemonHelpers.ParseMachineLearningAdapterIni(dir.File("adapters.ini", "title=before any section\n" + AdaptersIni));
                Assert.Equal(2, adapters.Count);
                adapters[0].SelectedValue = "(none)";
                adapters[1].SelectedValue = "off";
                Assert.Equal("\"machine_learning_adapter:rt=off\"", adapters.ToParameterSetString());
                Assert.Equal("machine_learning_adapter:rt=off&", adapters.ToExportString());
                adapters.UpdateMachinLearningAdapterSettingsFromExportOptions(new Dictionary<string, string>
                {
                    { "machine_learning_adapter:rt", "sometimes" },
                    { "machine_learning_adapter:rescore", "fast" },
                    { "unknown", "on" },
                });
                Assert.Equal(new[] { "fast", "off" }, adapters.Select(a => a.SelectedValue));
                adapters.LoadMLAdapterSettingsFromParameterSet("\"machine_learning_adapter:rt=on\"");
                Assert.Equal(new[] { "", "on" }, adapters.Select(a => a.SelectedValue));
                Assert.Equal("", new List<MachineLearningAdapter>().ToParameterSetString());
            }
        }
    }
}
