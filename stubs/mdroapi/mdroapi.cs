// Stand-in for the API of the Distiller host (the separate raw-data program the engine can import
// through). The real host can't be had, so this holds only what the engine and the helper library
// call, and is no licence: AgentMgr.Register refuses every licence, so the host always reports
// itself unlicensed, as on a machine without its licence. A Project is the host's project of one
// sample of a raw data file (ProjectFile.cs); its peak list is made by the host program
// (MascotDistiller.exe, stubs/Distiller), which the project starts and watches.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using DistillerStandIn;

namespace mdroapi
{
    /// <summary>
    /// Raw-data formats the host reads. Values with the FolderFormat bit are formats whose data
    /// source is a folder rather than a single file.
    /// </summary>
    public enum mdroDataSourceFormat_e
    {
        mdroDataSourceFormatUnknown = 0,
        // The raw data text file of the host program stand-in (stubs/Distiller/RawData.cs), *.txt.
        mdroDataSourceFormatText = 1,
    }

    public static class MDROHelpers
    {
        internal const int FolderFormat = 0x100;

        public static bool IsFormatFolder(mdroDataSourceFormat_e format)
        {
            return ((int)format & FolderFormat) != 0;
        }

        /// <summary>
        /// The raw data format of a file name or name pattern, by its extension.
        /// </summary>
        public static mdroDataSourceFormat_e FormatOfName(string name)
        {
            return string.Equals(System.IO.Path.GetExtension(name ?? ""), ".txt", StringComparison.OrdinalIgnoreCase)
                ? mdroDataSourceFormat_e.mdroDataSourceFormatText
                : mdroDataSourceFormat_e.mdroDataSourceFormatUnknown;
        }
    }

    /// <summary>
    /// Version of the host: the parts of this assembly's version.
    /// </summary>
    public class Distiller
    {
        public object Version
        {
            get
            {
                var v = typeof(Distiller).Assembly.GetName().Version;
                return new int[] { v.Major, v.Minor, v.Build, v.Revision };
            }
        }
    }

    /// <summary>
    /// Licence agent. Context is the challenge a licence response must answer; a new one per
    /// manager. Register refuses every licence, so Probe, which needs a registered one, fails.
    /// </summary>
    public class AgentMgr
    {
        private const int E_ACCESSDENIED = unchecked((int)0x80070005);
        private readonly string context_ = Guid.NewGuid().ToString("N");

        public string Context
        {
            get { return context_; }
        }

        public void Register(string licence)
        {
            throw new COMException("Licence refused for context " + context_ + (String.IsNullOrEmpty(licence) ? " (no licence given)" : ""), E_ACCESSDENIED);
        }

        public void Probe(int feature)
        {
            throw new COMException("No licence registered for feature " + feature, E_ACCESSDENIED);
        }
    }

    /// <summary>
    /// A project of the host: one sample of a raw data file. OpenDataFile reads a raw data file
    /// (SampleCount), SaveAs makes the project of one of its samples, Open opens a saved one.
    /// Streams are the project's sections (ProjectFile.cs). StartProcessing runs the host program
    /// (MascotDistiller.exe in ApplicationPath) to write the sample's peak list and returns at
    /// once; ProcessingStatus then tells how it went.
    /// </summary>
    public class Project : IDisposable
    {
        const int FlagOverwrite = 4;
        const int StatusUnknown = -1, StatusInProgress = 0, StatusCompleted = 1, StatusCancelled = 2, StatusError = 3;
        const int PeakListFormatMGF = 0;
        static readonly Dictionary<int, string> Streams = new Dictionary<int, string> { { 2, "SearchStatus" } };

        private string dataFile_;
        private ProjectFile project_;
        private Process process_;
        private bool cancelled_;
        private string processingError_ = "";

        /// <summary>The folder of the host program.</summary>
        public string ApplicationPath { get; set; }

        public int SampleCount { get; private set; }

        public void OpenDataFile(string dataFile)
        {
            SampleCount = RawData.Read(dataFile).Count;
            dataFile_ = dataFile;
        }

        public void SaveAs(string projectPath, int sample, int flags)
        {
            if (dataFile_ == null) throw new InvalidOperationException("No data file open");
            if (sample < 1 || sample > SampleCount) throw new ArgumentOutOfRangeException("sample", "Sample " + sample + " of " + SampleCount);
            if (File.Exists(projectPath) && (flags & FlagOverwrite) == 0) throw new IOException(projectPath + " exists");
            project_ = ProjectFile.New(projectPath, dataFile_, sample);
            project_.Save();
        }

        public void Open(string projectPath, int flags)
        {
            project_ = ProjectFile.Load(projectPath);
        }

        public string ReadStream(int stream)
        {
            return OpenProject().Section(StreamName(stream));
        }

        /// <summary>Replaces the stream's lines and saves the project.</summary>
        public void WriteStream(int stream, string text)
        {
            // Reloaded first, so that what the host program wrote meanwhile is kept.
            project_ = ProjectFile.Load(OpenProject().Path);
            project_.SetSection(StreamName(stream), (text ?? "").Replace("\r", "").Split('\n'));
            project_.Save();
        }

        public void StartProcessing(string peakListPath, int format)
        {
            if (format != PeakListFormatMGF) throw new NotSupportedException("Peak list format " + format + " (only MGF)");
            if (process_ != null && !process_.HasExited) throw new InvalidOperationException("Processing already running");
            string exe = Path.Combine(ApplicationPath ?? "", "MascotDistiller.exe");
            if (!File.Exists(exe)) throw new FileNotFoundException("Host program not found", exe);
            string projectPath = OpenProject().Path;
            File.Delete(projectPath + ".lasterror.txt");
            var info = new ProcessStartInfo(exe, string.Format("\"{0}\" /batch /e \"{0}.lasterror.txt\" /logfile \"{0}.processing.log\" /peaklist \"{1}\"", projectPath, peakListPath));
            info.UseShellExecute = false;
            info.CreateNoWindow = true;
            cancelled_ = false;
            processingError_ = "";
            process_ = Process.Start(info);
        }

        public int ProcessingStatus
        {
            get
            {
                if (process_ == null) return StatusUnknown;
                if (!process_.HasExited) return StatusInProgress;
                if (cancelled_) return StatusCancelled;
                if (process_.ExitCode == 0) return StatusCompleted;
                if (processingError_ == "")
                {
                    string errFile = OpenProject().Path + ".lasterror.txt";
                    processingError_ = File.Exists(errFile) ? File.ReadAllText(errFile).Trim() : "Host program exit code " + process_.ExitCode;
                }
                return StatusError;
            }
        }

        public string ProcessingError
        {
            get { return ProcessingStatus == StatusError ? processingError_ : ""; }
        }

        public void CancelProcessing()
        {
            if (process_ != null && !process_.HasExited)
            {
                cancelled_ = true;
                try { process_.Kill(); } catch (InvalidOperationException) { }
                process_.WaitForExit();
            }
        }

        /// <summary>Cancels processing that still runs and closes the project.</summary>
        public void Close()
        {
            CancelProcessing();
            if (process_ != null) process_.Dispose();
            process_ = null;
            project_ = null;
        }

        public void Dispose()
        {
            Close();
        }

        private ProjectFile OpenProject()
        {
            if (project_ == null) throw new InvalidOperationException("No project open");
            return project_;
        }

        private static string StreamName(int stream)
        {
            string name;
            if (!Streams.TryGetValue(stream, out name)) throw new ArgumentOutOfRangeException("stream", "No project stream " + stream);
            return name;
        }
    }
}
