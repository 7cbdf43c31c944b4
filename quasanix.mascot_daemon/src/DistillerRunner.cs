/*
 * Runs the Mascot Distiller executable in batch mode and, for Distiller 2.8 or newer, loads its
 * PurifierAPI assembly by reflection to compute master project names and export quantitation
 * summaries in process. Each process-based operation builds a list of option name/value pairs, and
 * RunDistiller turns that list into a command line, starts the process, turns its standard output
 * into ProgressUpdated events and checks the cancellation token once a second. Failures are mostly
 * not thrown; they are appended to an error list that IsValid, LastError and LastErrorStr read, so
 * callers inspect those after a call and may use ClearErrors between runs. PurifierAPI is loaded
 * lazily on first access, which also hooks AssemblyResolve and runs init, and Dispose unhooks that
 * resolver.
 */
using quasanix.msparser;
using System;

using System.Collections.Generic;

using System.Data;

using System.Diagnostics;
using System.IO;
using System.Linq;

using System.Text;
using System.Threading;
using System.Threading.Tasks;

using System.Windows.Forms;
using System.Reflection;

namespace quasanix.mascot_daemon
{
    /// <summary>
    /// Carries one progress update; either percentage is null when the reported value could not be
    /// parsed or was negative.
    /// </summary>
    public class DistillerProgressEventArgs : EventArgs
    {
        /// <summary>
        /// Progress of the current step, as reported by the process or set by
        /// ExportQuantitationSummary.
        /// </summary>
        public uint? PercentageCompleted { get; }

        /// <summary>
        /// Progress across all steps of the run.
        /// </summary>
        public uint? TotalPercentageCompleted { get; }

        public string ProgressMessage { get; }
        public DistillerProgressEventArgs(uint? percentComplete, uint? totalCompleted, string message)
        {
            PercentageCompleted = percentComplete;
            TotalPercentageCompleted = totalCompleted;
            ProgressMessage = message;
        }
    }


    public class DistillerRunner : IDisposable
    {
        /// <summary>
        /// Folder of the Distiller installation; the executable, PurifierAPI.dll and any dependency
        /// found by currentDomain_AssemblyResolve are all looked up here.
        /// </summary>
        public string DistillerApplicationPath { get; internal set; }

        public string DistillerExecutablePath
        {
            get
            {
                return Path.Combine(DistillerApplicationPath, "MascotDistiller.exe");
            }
        }

        /// <summary>
        /// Cached version; stays null while the executable is missing, so the getter tries again on
        /// each access.
        /// </summary>
        private Version distillerVersion_ = null;
        public Version DistillerVersion
        {
            get
            {
                // With no executable, null is returned and passed on to DaemonHelpers by
                // IsNewerThanOrTheSame.
                if (distillerVersion_ == null && File.Exists(DistillerExecutablePath))
                {
                    FileVersionInfo versionInfo = FileVersionInfo.GetVersionInfo(DistillerExecutablePath);
                    distillerVersion_ = new Version(versionInfo.FileVersion);

                }

                return distillerVersion_;
            }
        }

        /// <summary>
        /// Sent as /username and /password only when MascotUsername is not blank.
        /// </summary>
        public string MascotUsername { get; set; }
        public string MascotPassword { get; set; }

        /// <summary>
        /// Sent as /webServerUsername and /webServerPassword only when WebUsername is not blank.
        /// </summary>
        public string WebUsername { get; set; }
        public string WebPassword { get; set; }

        
        /// <summary>
        /// Errors in the order they occurred; the last entry is what LastError and LastErrorStr
        /// report. Code 1 marks errors raised in this class rather than by the process or
        /// PurifierAPI.
        /// </summary>
        private List<Tuple<int, string>> errors_ = new List<Tuple<int, string>>();

        public bool IsValid { get { return errors_ == null || errors_.Count == 0; } }

        /// <summary>
        /// Code of the most recent error, or null while no error is recorded.
        /// </summary>
        public int? LastError
        {
            get
            {
                if (!IsValid)
                {
                    return errors_[errors_.Count - 1].Item1;
                }

                return null;
            }
        }

        public string LastErrorStr
        {
            get
            {
                if (!IsValid)
                {
                    return errors_[errors_.Count - 1].Item2;
                }

                return null;

            }
        }

        /// <summary>
        /// Loaded at most once; stays null for Distiller older than 2.8, so IsPurifierAPI then
        /// reports false.
        /// </summary>
        private System.Reflection.Assembly purifierapi_ = null;
        internal System.Reflection.Assembly PurifierAPI
        {
            get
            {
                // The field is assigned before init runs, so init's own reads of PurifierAPI
                // return it without loading again.
                if (IsNewerThanOrTheSame(2, 8) && purifierapi_ == null)
                {
                    // Subscribed before the load so that assemblies referenced by PurifierAPI.dll
                    // can be loaded from DistillerApplicationPath when normal probing fails.
                    AppDomain.CurrentDomain.AssemblyResolve += currentDomain_AssemblyResolve;

                    purifierapi_ = System.Reflection.Assembly.LoadFile(Path.Combine(DistillerApplicationPath, "PurifierAPI.dll"));

                    init();
                }

                return purifierapi_;
            }
        }

        /// <summary>
        /// Reading this property triggers the lazy load, hooks the resolver and runs init.
        /// </summary>
        public bool IsPurifierAPI { get { return PurifierAPI != null; } }

        public DistillerRunner(string applicationPath)
        {
            this.DistillerApplicationPath = applicationPath;
        }

        public event DistillerProgressEventHandler ProgressUpdated;


        /// <summary>
        /// Removing first means a handler added several times is still called once per update.
        /// </summary>
        public void AddProgressEventHandler(DistillerProgressEventHandler handler)
        {
            ProgressUpdated -= handler;
            ProgressUpdated += handler;
        }

        internal void AddError(int errorCode, string errorMessage)
        {
            errors_.Add(new Tuple<int, string>(errorCode, errorMessage));
        }

        /// <summary>
        /// Replaces the list rather than clearing it; does nothing when no error is recorded.
        /// </summary>
        public void ClearErrors()
        {
            if(IsValid == false)
            {
                errors_ = new List<Tuple<int, string>>();
            }
        }


        /// <summary>
        /// Parts left at -1 are passed on unchanged; the result is false whenever the comparison
        /// gives null, for example when no version could be read.
        /// </summary>
        public bool IsNewerThanOrTheSame(int major, int minor = -1, int running = -1, int revision = -1)
        {
            bool? retValue = DaemonHelpers.IsNewerThanOrTheSame(DistillerVersion, major, minor, running, revision);
            return retValue.HasValue && retValue.Value;
        }

        /// <summary>
        /// Computes the hashed master project path for this sample map and range and, only when
        /// that file does not exist yet, has Distiller create it from the sample map written to
        /// temporary XML. The path is returned even when creation failed (empty when it could not
        /// be computed), so callers check IsValid; a cancelled run records "Request cancelled".
        /// </summary>
        public async Task<string> CreateReplicateMasterProjectFromDataTable(DataTable sampleMap, CancellationToken cancelToken, string quantRange = "-1")
        {
            string masterProject = GetMasterProjectFileName(sampleMap, quantRange);

            if (!string.IsNullOrWhiteSpace(masterProject))
            {

                // An existing master project is reused, so repeated calls with the same sample map
                // and range start no process.
                if (!File.Exists(masterProject))
                {
                    Type tempFileType = PurifierAPI.GetType("quasanix.purifier_api.TemporaryFile");

                    using (IDisposable tempFile = Activator.CreateInstance(tempFileType, ".tmp") as IDisposable)
                    {
                        string sampleMapPath = string.Empty;
                        // The temporary file object comes from PurifierAPI and exposes its path
                        // through FilePath; the table is written with its schema so the column
                        // types survive the round trip.
                        sampleMapPath = (string)tempFileType.GetProperty("FilePath", BindingFlags.Instance | BindingFlags.Public).GetValue(tempFile);

                        sampleMap.WriteXml(sampleMapPath, XmlWriteMode.WriteSchema);

                        List<Tuple<string, string>> createOptions = new List<Tuple<string, string>>();
                        createOptions.Add(new Tuple<string, string>("daemonSampleMapPath", sampleMapPath)); //BATCH_OPTION_REPLICATE_SAMPLE_MAP

                        using (IDisposable unusedTempFile = Activator.CreateInstance(tempFileType, ".tmp") as IDisposable)
                        {
                            // Error and log files sit beside the master project, for example
                            // "x.rov" gives "x.rov.error.txt" and "x.rov.merge.log".
                            string lastErrorFilePath = masterProject + ".error.txt";
                            string masterProjectLogPath = masterProject + ".merge.log";
                            
                            createOptions.Add(new Tuple<string, string>("e", lastErrorFilePath));
                            createOptions.Add(new Tuple<string, string>("logfile", masterProjectLogPath));
                            createOptions.Add(new Tuple<string, string>("loglevel", "7"));

                            // The master project path is the file argument; the process builds it
                            // from the sample map named by daemonSampleMapPath.
                            int errCode = await RunDistiller(masterProject, cancelToken, createOptions.ToArray<Tuple<string, string>>());

                            if (errCode != 0)
                            {

                                // When not cancelled, the error file's text becomes the message if
                                // the file exists, else "Unknown error", and the file is deleted
                                // so a later failure does not report stale text.
                                if (!cancelToken.IsCancellationRequested)
                                {
                                    string errContent = File.Exists(lastErrorFilePath) ? File.ReadAllText(lastErrorFilePath) : "Unknown error";
                                    AddError(errCode, errContent);

                                    File.Delete(lastErrorFilePath);
                                }
                                else
                                {
                                    AddError(errCode, "Request cancelled");

                                }

                                // Also removes an error file left by a cancelled run, where it was
                                // not read.
                                if (File.Exists(lastErrorFilePath))
                                {
                                    File.Delete(lastErrorFilePath);
                                }
                            }
                        }
                    }
                
                }
            }

            return masterProject;
        }


        internal string GetMasterProjectFileName(DataTable sampleMap, string quantRange)
        {
            try
            {
                if(IsPurifierAPI && IsNewerThanOrTheSame(2,8,100, 114))
                {
                    Type tempFileType = PurifierAPI.GetType("quasanix.purifier_api.TemporaryFile");

                    Type sampleMapType = PurifierAPI.GetType("quasanix.purifier_api.Sample.SampleMap");

                    int? qstart = -1;
                    int? qend = -1;
                    // Range text is "start-end" or just "start": "3-7" gives 3 and 7, "5" gives 5
                    // and -1, while blank or "-1" leaves both at -1.
                    if (string.IsNullOrWhiteSpace(quantRange) == false && quantRange != "-1")
                    {
                        string[] bits = quantRange.Split('-');
                        qstart = int.Parse(bits[0]);
                        if (bits.Length > 1)
                        {
                            qend = int.Parse(bits[1]);
                        }
                    }

                    using (IDisposable tempFile = Activator.CreateInstance(tempFileType,".tmp") as IDisposable)
                    {
                        string sampleMapPath = string.Empty;
                        sampleMapPath = (string)tempFileType.GetProperty("FilePath", BindingFlags.Instance | BindingFlags.Public).GetValue(tempFile);
                       
                        sampleMap.WriteXml(sampleMapPath, XmlWriteMode.WriteSchema);

                        // Invoked inside the using block because the static method reads the XML
                        // file, which the temporary file object owns.
                        return (string) sampleMapType.GetMethod("GetDaemonSampleMapHashedMasterProject", new Type[] { typeof(string), typeof(int?), typeof(int?) }).Invoke(null, new object[] {sampleMapPath, qstart, qend });

                    }
                }
                return string.Empty;
            }
            catch(Exception)
            {
                return string.Empty;
            }
        }

        /// <summary>
        /// Runs Distiller on an existing project with the quantitation exported to a temporary file
        /// and no complete report, then judges that export. Returns false only when the run exited
        /// with 0 and the export contains "&lt;peptideMatch "; true when the run failed or the
        /// export is missing or lacks that text; null when a failed run was cancelled. Nothing is
        /// added to the error list.
        /// </summary>
        public async Task<bool?> NeedsQuantifying(string masterProjectPath, CancellationToken cancelToken)
        {
            bool? needsQuant = null;

            Type tempFileType = PurifierAPI.GetType("quasanix.purifier_api.TemporaryFile");

            using (IDisposable tempFileExport = Activator.CreateInstance(tempFileType, ".tmp") as IDisposable)
            {
                using (IDisposable tempFileError = Activator.CreateInstance(tempFileType, ".tmp") as IDisposable)
                {
                    List<Tuple<string, string>> quantOptions = new List<Tuple<string, string>>();
                    quantOptions.Add(new Tuple<string, string>("e", (string)tempFileType.GetProperty("FilePath", BindingFlags.Instance | BindingFlags.Public).GetValue(tempFileError)));
                    quantOptions.Add(new Tuple<string, string>("quantout", (string)tempFileType.GetProperty("FilePath", BindingFlags.Instance | BindingFlags.Public).GetValue(tempFileExport)));
                    quantOptions.Add(new Tuple<string, string>("completeReport", "0")); //BATCH_OPTION_COMPLETE_REPORT

                    // A zero exit code is judged on the export even if the token fired meanwhile.
                    int errCode = await RunDistiller(masterProjectPath, cancelToken, quantOptions.ToArray<Tuple<string, string>>());
                    if (errCode != 0)
                    {
                        if (!cancelToken.IsCancellationRequested)
                        {
                            needsQuant = true;
                        }
                    }
                    else
                    {
                        if (File.Exists((string)tempFileType.GetProperty("FilePath", BindingFlags.Instance | BindingFlags.Public).GetValue(tempFileExport)))
                        {
                            // The whole export is read into memory and searched as plain text.
                            if (File.ReadAllText((string)tempFileType.GetProperty("FilePath", BindingFlags.Instance | BindingFlags.Public).GetValue(tempFileExport)).Contains("<peptideMatch "))
                            {
                                needsQuant = false;
                            }
                            else
                            {
                                needsQuant = true;
                            }
                        }
                        else
                        {
                            needsQuant = true;
                        }
                    }
                }
            }

            return needsQuant;
        }

        /// <summary>
        /// Quantitates the project in place with progress output. Returns true on exit code 0,
        /// false with an error entry on any other code, and null whenever the token was cancelled,
        /// whatever the exit code.
        /// </summary>
        public async Task<bool?> RunQuantitation(string projectPath, CancellationToken cancelToken,  string quantRange)
        {
            bool? success = null;

           
            // Error and log files sit beside the project, for example "p.rov.lasterror.txt" and
            // "p.rov.quantitation.log".
            string lastErrorPath = projectPath + ".lasterror.txt";

            string logPath = projectPath + ".quantitation.log";

            List<Tuple<string, string>> quantOptions = new List<Tuple<string, string>>();
            DistillerHelpers.AddTuple(quantOptions, "e", lastErrorPath);
            DistillerHelpers.AddTuple(quantOptions, "logfile", logPath);
            DistillerHelpers.AddTuple(quantOptions, "loglevel", "7");


            // "-1" and "0" both mean no range; the empty value makes RunDistiller emit a bare
            // /quantitate.
            if (quantRange == "-1" || quantRange == "0")
                quantRange = "";

            DistillerHelpers.AddTuple(quantOptions, "quantitate", quantRange); // BATCH_OPTION_QUANT

            // Makes the process print the "Progress:" lines that logStandardOut turns into
            // ProgressUpdated events.
            DistillerHelpers.AddTuple(quantOptions, "outputProgress", "1"); //BATCH_OPTION_OUTPUT_PROGRESS


            int errCode = await RunDistiller(projectPath, cancelToken, quantOptions.ToArray<Tuple<string,string>>());

            if(!cancelToken.IsCancellationRequested)
            {
                if (errCode == 0)
                {
                    success = true;
                }
                else
                {
                    string errContent = File.Exists(lastErrorPath) ? File.ReadAllText(lastErrorPath) : "Unknown error";
                    AddError(errCode, errContent);
                    // Deleted after reading so a later failure is not reported with this text.
                    File.Delete(lastErrorPath);
                    success = false;
                }
            }

            return success;
        }

        /// <summary>
        /// Exports a quantitation summary through PurifierAPI on a thread pool thread, with display
        /// options read from the sample map's properties. Returns true only when the export method
        /// returns true, false with an error entry on any failure, and null when the token was
        /// cancelled; a cancelled run also deletes the target file.
        /// </summary>
        public async Task<bool?> ExportQuantitationSummary(string projectPath, string targetFile, DataTable sampleMap, CancellationToken cancelToken)
        {
            bool? retValue = null;

            await Task.Run(() =>
            {
                try
                {

                    // Left null when the sample map property is empty, so the export method
                    // receives null for that option.
                    bool? showHeirSeqAbundance = null;
                    bool? showAverageAbundance = null;
                    string averageAbundanceMatchType = "unique_sequence";

                    Type tempFileType = PurifierAPI.GetType("quasanix.purifier_api.TemporaryFile");
                    Type sampleMapType = PurifierAPI.GetType("quasanix.purifier_api.Sample.SampleMap");
                    Type projectManagerType = PurifierAPI.GetType("quasanix.purifier_api.IProjectManager");
                    Type purifierApiEnvType = PurifierAPI.GetType("quasanix.purifier_api.internalclasses.PurifierApiEnvironment");
                    Type projectManagerFactory = PurifierAPI.GetType("quasanix.purifier_api.Utils.IProjectManagerFactory");

                    Type quantSummaryExportType = PurifierAPI.GetType("quasanix.purifier_api.Results.QuantitationSummaryExport");
                    Type errorHandlerType = PurifierAPI.GetType("quasanix.purifier_api.errors.ErrorHandler");
                    Type dynamicFieldsFactory = PurifierAPI.GetType("quasanix.purifier_api.Utils.DynamicFieldsFactory");
                    using (IDisposable tempFile = Activator.CreateInstance(tempFileType, ".tmp") as IDisposable)
                    {
                        string sampleMapPath = (string)tempFileType.GetProperty("FilePath", BindingFlags.Instance | BindingFlags.Public).GetValue(tempFile);
                        sampleMap.WriteXml(sampleMapPath, XmlWriteMode.WriteSchema);

                        // The sample map object is built and its properties read inside the using
                        // block, while the temporary XML still exists.
                        object sampleMapObj = sampleMapType.GetMethod("OpenDaemonSampleMap", BindingFlags.Public | BindingFlags.Static).Invoke(null, new object[] { sampleMapPath, null });
                        MethodInfo getPropertyMethod = sampleMapObj.GetType().GetMethod("GetSampleMapPropertyValue", new Type[] { typeof(string) });
                       
                        string unique = getPropertyMethod.Invoke(sampleMapObj, new object[] {"OutputUnique"}) as string;
                        if (string.IsNullOrWhiteSpace(unique) == false)
                        {
                            // bool.Parse accepts only "True" or "False" in any case; other text
                            // throws and lands in the outer catch, which records its message.
                            showHeirSeqAbundance = bool.Parse(unique);
                        }

                        string average = getPropertyMethod.Invoke(sampleMapObj, new object[] {"OutputAverage"}) as string;
                        if (string.IsNullOrWhiteSpace(average) == false)
                        {
                            showAverageAbundance = bool.Parse(average);
                        }


                        string averagePeptideSelection = getPropertyMethod.Invoke(sampleMapObj, new object[] {"AveragePeptideSelection"}) as string;
                        if (string.IsNullOrWhiteSpace(averagePeptideSelection) == false)
                        {
                            // Selection code 2 gives "unique_mr", 3 gives "unique_mz", and 1 or
                            // any other number gives "unique_sequence"; text that is not a number
                            // throws into the outer catch.
                            switch(int.Parse(averagePeptideSelection))
                            {
                                case 2:
                                    averageAbundanceMatchType = "unique_mr";
                                    break;
                                case 3:
                                    averageAbundanceMatchType = "unique_mz";
                                    break;
                                case 1:

                                default:
                                    averageAbundanceMatchType = "unique_sequence";
                                    break;
                            }
                        }
                    }

                    string xmlSchemaDirectory = (string)purifierApiEnvType.GetProperty("XmlSchemaDirectory", BindingFlags.Public | BindingFlags.Static).GetValue(null);
                    // Opened through the factory with the API's schema directory, true and a null
                    // login cancellation token.
                    object projectManager = projectManagerFactory.GetMethod("OpenProjectFile", new Type[] { typeof(string), typeof(string), typeof(bool), PurifierAPI.GetType("quasanix.purifier_api.Utils.ServerLoginCancellationToken") }).Invoke(null,
                       new object[] { projectPath, xmlSchemaDirectory, true, null });

                    // These percentages are fixed milestones (0, 15, 100), not measured progress,
                    // and the event is raised on the worker thread, so UI handlers must marshal to
                    // their own thread.
                    this.ProgressUpdated?.Invoke(this, new DistillerProgressEventArgs(0, 0, "Generating report"));

                    // A project that failed to load is reported with the code and text read
                    // through ErrorHandler methods on the project manager, and the export is
                    // skipped.
                    if ((bool)projectManagerType.GetProperty("IsValid").GetValue(projectManager) == false)
                    {

                        int projectLoadErrorCode = (int)errorHandlerType.GetMethod("getLastError").Invoke(projectManager, null);
                        string projectLoadError = (string)errorHandlerType.GetMethod("getLastErrorString").Invoke(projectManager, null);
                        AddError(projectLoadErrorCode, "Failed to load project: " + projectLoadError);

                        retValue = false;
                        return;
                    }

                    this.ProgressUpdated?.Invoke(this, new DistillerProgressEventArgs(15, 15, "Generating report"));


                    MethodInfo exportMethod = quantSummaryExportType.GetMethod("DoExportQuantitationSummary", new Type[] { projectManagerType, typeof(string), typeof(CancellationToken), typeof(bool?), typeof(bool?), typeof(string) });

                    try
                    {
                        // Exceptions from the export arrive wrapped by reflection; they are
                        // recorded with code 1 and the result set to false.
                        retValue = (bool?)exportMethod.Invoke(null, new object[] { projectManager, targetFile, cancelToken, showHeirSeqAbundance, showAverageAbundance, averageAbundanceMatchType });
                    }
                    catch(Exception ex)
                    {
                        AddError(1, ex.Message);
                        retValue = false;
                        
                    }

                    this.ProgressUpdated?.Invoke(this, new DistillerProgressEventArgs(100, 100, "Finished generating report"));

                    // On failure the project manager's own error is preferred; the generic message
                    // is added only when the list is still empty, so a more specific entry stays
                    // last.
                    if (retValue == null || retValue == false)
                    {
                        if ((bool)projectManagerType.GetProperty("IsValid").GetValue(projectManager) == false)
                        {

                            int errorCode = (int)errorHandlerType.GetMethod("getLastError").Invoke(projectManager, null);
                            string errorMessage = (string)errorHandlerType.GetMethod("getLastErrorString").Invoke(projectManager, null);
                            AddError(errorCode, "From PurifierAPI: " + errorMessage);
                        }
                        else if (IsValid)
                        {
                            AddError(1, "Failed to generate summary");
                        }
                        retValue = false;
                    }

                    ((IDisposable)projectManager).Dispose();
                    
                }
                catch (Exception e)
                {
                    AddError(1, e.Message);
                    retValue = false;
                }
                finally
                {
                    // Runs on every path, so a partly written summary is removed after a cancelled
                    // run.
                    if(cancelToken.IsCancellationRequested && File.Exists(targetFile))
                        File.Delete(targetFile);
                }
 

            });

            // Cancellation overrides any result, so callers always see null after the token fired.
            if (cancelToken.IsCancellationRequested)
            {
                retValue = null;
            }


            return retValue;
        }

        /// <summary>
        /// Builds the command line as the quoted project path, /batch, any credentials, then each
        /// option as /name "value", or bare /name when the value is blank; for example
        /// ("e","x.txt") and ("quantitate","") give "\"p.rov\" /batch /e \"x.txt\" /quantitate".
        /// Returns the process exit code, or 1 after showing a message box when starting or waiting
        /// threw.
        /// </summary>
        private async Task<int> RunDistiller(string rovFile, CancellationToken cancelToken, params Tuple<string , string>[] options)
        {


            ProcessStartInfo pinfo = new ProcessStartInfo(DistillerExecutablePath);
            pinfo.UseShellExecute = false;
            pinfo.CreateNoWindow = true;
            pinfo.RedirectStandardOutput = true;
            pinfo.RedirectStandardError = true;

            StringBuilder sbOpenArguments = new StringBuilder();

            sbOpenArguments.AppendFormat("\"{0}\"", rovFile);

           

            string optionFormatter = " /{0}";
            string optionValueFormatter = " /{0} \"{1}\"";

            sbOpenArguments.AppendFormat(optionFormatter, "batch");
            if(string.IsNullOrWhiteSpace(this.MascotUsername) == false)
            {
                sbOpenArguments.AppendFormat(optionValueFormatter, "username", this.MascotUsername);
                sbOpenArguments.AppendFormat(optionValueFormatter, "password", this.MascotPassword);

            }

            if (string.IsNullOrWhiteSpace(this.WebUsername) == false)
            {
                sbOpenArguments.AppendFormat(optionValueFormatter, "webServerUsername", this.WebUsername);
                sbOpenArguments.AppendFormat(optionValueFormatter, "webServerPassword", this.WebPassword);
            }

            foreach(Tuple<string , string > option in options)
            {
                if(string.IsNullOrWhiteSpace(option.Item2))
                {
                    sbOpenArguments.AppendFormat(optionFormatter, option.Item1);
                }
                else
                {
                    sbOpenArguments.AppendFormat(optionValueFormatter, option.Item1, option.Item2);
                }
                
            }



            pinfo.Arguments = sbOpenArguments.ToString();

       
            try
            {
                // Both buffers are replaced for each run; the stream handlers append to them.
                sbStdErr_ = new StringBuilder();
                sbStdOut_ = new StringBuilder();


                Process p = new Process();
                p.StartInfo = pinfo;
                p.OutputDataReceived += logStandardOut;
                p.ErrorDataReceived += handleErrorOut;
                

                p.Start();

                // Both redirected streams are read asynchronously from the start so the process
                // cannot stall on a full pipe.
                p.BeginErrorReadLine();
                p.BeginOutputReadLine();
                object myLock = new object();
                bool done = false;
                // The blocking wait runs on its own task so this method can keep awaiting and
                // checking the token; done is set under the lock when the process exits.
                var runner = new Task(() =>
                {
                    p.WaitForExit();

                    lock (myLock)
                    {
                        done = true;
                    }


                });

                runner.Start();

                bool killed = false;
                // Checked once a second, so completion and cancellation are noticed up to a second
                // late; a kill is tried at most once, and if it throws (for example the process
                // already ended) the loop simply waits for exit.
                while (!done)
               {
                    await Task.Delay(1000);

                    if(cancelToken.IsCancellationRequested && !killed)
                    {
                        try
                        {
                            p.Kill();
                            killed = true;
                        }
                        catch { }
                    }
              }

                // The wait task has already finished here; Wait passes any exception it raised to
                // the catch below.
                runner.Wait();

                // After a kill the exit code is whatever the system assigned, so callers check the
                // token to tell cancellation apart.
                return p.ExitCode;
                
            }
            catch (Exception e)
            {
                MessageBox.Show(e.Message);
                return 1;
            }

        }

        StringBuilder sbStdOut_;
        StringBuilder sbStdErr_;

        /// <summary>
        /// Parses "Progress:x%,y%,message," lines into events and keeps other non-blank lines. For
        /// "Progress:40%,10%,Loading," the first field runs from index 9 to the '%' and gives 40,
        /// the next gives 10, and the message is the text up to the following comma, "Loading". A
        /// line that breaks this shape, such as one with no comma after the message, throws inside
        /// the parse and is dropped silently by the catch.
        /// </summary>
        private void logStandardOut(object sender, DataReceivedEventArgs e)
        {
            try
            {
                if(!string.IsNullOrWhiteSpace(e.Data) && e.Data.StartsWith("Progress:"))
                {
                    if (ProgressUpdated != null)
                    {
                        // 9 is the length of "Progress:", where the first percentage starts.
                        int fieldStart = 9;

                        string percentCompleteStr = e.Data.Substring(fieldStart, e.Data.IndexOf('%', fieldStart) - fieldStart);

                        uint? percentComplete = null;
                        int parsedPercent = 0;
                        // Negative or unparsable values leave the percentage null rather than
                        // failing the update.
                        if (int.TryParse(percentCompleteStr, out parsedPercent) && parsedPercent > -1)
                        {
                            percentComplete = (uint?)parsedPercent;
                        }

                        uint? totalPercentComplete = null;
                        fieldStart = e.Data.IndexOf(',', fieldStart) + 1;
                        if (fieldStart > 0 && int.TryParse(e.Data.Substring(fieldStart, e.Data.IndexOf('%', fieldStart) - fieldStart), out parsedPercent) && parsedPercent > -1)
                        {
                            totalPercentComplete = (uint?)parsedPercent;
                        }

                        fieldStart = e.Data.IndexOf(',', fieldStart) + 1;
                        string message = e.Data.Substring(fieldStart, e.Data.IndexOf(',', fieldStart) - fieldStart);

                        // With an empty message field the last comma-separated part is used and a
                        // space is put before each character that changes when lowercased, so
                        // "AbundanceQuantitation" becomes " Abundance Quantitation" with a leading
                        // space.
                        if (string.IsNullOrEmpty(message))
                        {

                            /*
                             <level> ::= Log (<event>)(curl)* 
                             <event> ::= TimeStamp (\n|“ ”)+ Progress: (“x% stepname”|“x%, y% stepname”) 
                             <curl> ::= (\n|“ ”)+ {url}
                             <TimeStamp> is a floating point value, where integer part is the seconds and fractional part is the milliseconds.
                             <x> and <y> are integers representing percent completion of the current and total progress.
                             <stepname> contains pseudo CamelCase representation, where words are separated by CAPITAL (or Title) letter. 
                             For example: AbundanceQuantitation == “Abundance Quantitation”; ImmPorters == “Imm Porters”.
                             */

                            string[] parts = e.Data.Split(',');
                            message = parts[parts.Length - 1];

                            StringBuilder sb = new StringBuilder();
                            string lower = message.ToLower();
                            for (int i = 0; i < message.Length; i++)
                            {
                                if (message[i] != lower[i])
                                {
                                    sb.Append(" ");
                                }

                                sb.Append(message[i]);
                            }

                            message = sb.ToString();
                        }

                        ProgressUpdated(this, new DistillerProgressEventArgs(percentComplete, totalPercentComplete, message));
                    }
                    
                }
                else if (!string.IsNullOrWhiteSpace(e.Data))
                {
                    // Non-progress output is kept in sbStdOut_ for the current run.
                    sbStdOut_.AppendLine(e.Data);
                }
            }
            catch
            {

            }
        }
        /// <summary>
        /// Each stderr line is appended, including the null Data that marks the end of the stream.
        /// </summary>
        private void handleErrorOut(object sender, DataReceivedEventArgs e)
        {
            sbStdErr_.AppendLine(e.Data);
        }

        /// <summary>
        /// Maps a requested name such as "Foo, Version=..." to "Foo.dll" in
        /// DistillerApplicationPath; returns null when the file is absent so other resolvers can
        /// try.
        /// </summary>
        private System.Reflection.Assembly currentDomain_AssemblyResolve(object sender, ResolveEventArgs args)
        {
            string assemblyName = string.Empty;
            int index = args.Name.IndexOf(",");
            if (index > 0)
            {
                assemblyName = args.Name.Substring(0, index) + ".dll";
            }
            else
            {
                assemblyName = args.Name + ".dll";
            }

            string assemblyPath = Path.Combine(DistillerApplicationPath, assemblyName);
            if (File.Exists(assemblyPath))
            {
                return System.Reflection.Assembly.LoadFrom(assemblyPath);
            }

            return null;
        }

        /// <summary>
        /// Creates a dynamic fields object through the API's factory, sets four string entries
        /// keyed "1" to "4" that name API types and methods, then sets the environment's static B6
        /// and AdditionalSettings properties. Runs once, from the PurifierAPI getter, right after
        /// the assembly is loaded.
        /// </summary>
        private void init()
        {
            Type dynamicFieldsFactory = PurifierAPI.GetType("quasanix.purifier_api.Utils.DynamicFieldsFactory");
            Type apiEnv = PurifierAPI.GetType("quasanix.purifier_api.internalclasses.PurifierApiEnvironment");

            object obj = dynamicFieldsFactory.GetMethod("CreateDynamicFields", BindingFlags.Static | BindingFlags.Public).Invoke(null, null);
            MethodInfo methodInfo = obj.GetType().GetMethod("SetDynamicFieldValue").MakeGenericMethod(typeof(string));
            methodInfo.Invoke(obj, new object[] { "1", "quasanix.purifier_api.internalclasses.StringCompressor" });
            methodInfo.Invoke(obj, new object[] { "2", "DecompressString" });
            methodInfo.Invoke(obj, new object[] { "3", "quasanix.purifier_api.settings.PurifierPasswordManager" });
            methodInfo.Invoke(obj, new object[] { "4", "Decrypt" });


            // B6 receives the string from getKVal with its last three characters removed.
            apiEnv.GetProperty("B6", BindingFlags.Static | BindingFlags.Public).SetValue(null, getKVal().Substring(0, getKVal().Length - 3));
            apiEnv.GetProperty("AdditionalSettings", BindingFlags.Static | BindingFlags.Public).SetValue(null, obj);
        }

        /// <summary>
        /// Returns a fixed string; init is its only caller.
        /// </summary>
        private static string getKVal()
        {
            return "PURIFIER_KEY_PLACEHOLDERYBK";
        }

        #region IDisposable Support
        private bool disposedValue = false; // To detect redundant calls

        /// <summary>
        /// Only unsubscribes the resolver; an assembly already loaded stays in the AppDomain, since
        /// single assemblies cannot be unloaded from it.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!disposedValue)
            {
                if (disposing)
                {
                    try
                    {
                        AppDomain.CurrentDomain.AssemblyResolve -= currentDomain_AssemblyResolve;
                    }
                    catch
                    { }


                }

                disposedValue = true;
            }
        }

        /// <summary>
        /// Standard dispose pattern; the class holds no unmanaged resources itself.
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        #endregion

    }
}
