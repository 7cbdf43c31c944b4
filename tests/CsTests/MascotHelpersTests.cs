using System;
using System.IO;
using quasanix.mascot_daemon;
using Xunit;

namespace CsTests
{
    /// <summary>Search progress parsing and the accepted file types of a server's mascot.dat (through quasanix.msparser).</summary>
    public class MascotHelpersTests
    {
        [Fact]
        public void TryParseSearchStageAndStep_reads_stage_and_next_step()
        {
            Assert.True("running\nstage=Searching\nstep=2\n".TryParseSearchStageAndStep(out var stage, out var step));
            Assert.Equal("Searching", stage);
            Assert.Equal(3, step);
        }

        [Fact]
        public void Stage_none_bad_steps_and_repeated_lines()
        {
            Assert.False("stage=NONE\r\nstep=4".TryParseSearchStageAndStep(out var stage, out var step));
            Assert.Null(stage);
            Assert.True("stage=A\rstep=x".TryParseSearchStageAndStep(out stage, out step));
            Assert.Equal(-1, step);
            Assert.True("stage=A\nstep=1\nstage=B\nstep=5".TryParseSearchStageAndStep(out stage, out step, false));
            Assert.Equal("B", stage);
            Assert.Equal(5, step);
            Assert.False(((string)null).TryParseSearchStageAndStep(out stage, out step));
            Assert.Equal(-1, step);
        }

        [Theory]
        [InlineData("2.8", false)]
        [InlineData("2.8.1", true)]
        [InlineData("2", null)]
        public void Detailed_progress_by_version(string version, bool? expected)
        {
            Assert.Equal(expected, version.IsDetailedSearchProgressAvailable());
        }

        const string MascotDat =
            "# server configuration\n" +
            "Options\n" +
            "SaveLastQueryAsc 0\n" +
            "SEARCH_SUBMIT_ACCEPTED_FILE_TYPES   mgf,pkl,mzML\n" +
            "end\n";

        [Fact]
        public void TryGetSearchSubmitAcceptedFileTypes_reads_the_options_of_mascot_dat()
        {
            using (var dir = new TempFolder())
            {
                Assert.True(dir.File("mascot.dat", MascotDat).TryGetSearchSubmitAcceptedFileTypes(out var formats));
                Assert.Equal(new[] { "mgf", "pkl", "mzML" }, formats);
            }
        }

        [Fact]
        public void No_accepted_file_types_when_blank()
        {
            using (var dir = new TempFolder())
            {
                Assert.False(dir.File("blank.dat", "Options\nSEARCH_SUBMIT_ACCEPTED_FILE_TYPES   \nend\n").TryGetSearchSubmitAcceptedFileTypes(out var formats));
                Assert.Null(formats);
            }
        }
    }
}
