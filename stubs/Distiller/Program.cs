// STAND-IN for MascotDistiller.exe, the program of the Distiller host (a separate licensed
// raw-data processor that can't be had here). It is not the real processor: it reads raw data files
// of the simple text form defined at the top of RawData.cs, writes a sample's peak list (MGF) from
// them and quantitates a sample, by the plain rules given there. It holds no licence check of its
// own; the licence is the API's (stubs/mdroapi: AgentMgr.Register refuses every licence).
// Its file version is 2.7.x, so the engine's helper (DistillerRunner) takes no PurifierAPI path.
//
// COMMANDS
//   MascotDistiller.exe /version      prints its file version
//   MascotDistiller.exe /features     prints the feature ids it offers, one a line:
//                                     2.2.1 (peak lists for searching) and 2.2.3 (quantitation)
//   MascotDistiller.exe "<project.rov>" /batch <options>   works on a project (stubs/mdroapi/ProjectFile.cs)
//     /peaklist "<file>"    writes the peak list (MGF) of the project's sample to <file> and records
//                           it in the project's [PeakLists] (the host API starts this)
//     /quantitate ["<range>"]  quantitates the project's sample into its [Quantitation]: every query
//                           of its peak list, or those numbered <first>[-<last>] (1-based; no
//                           value means all)
//     /e "<file>"           on failure the error text is written there
//     /logfile "<file>"     a line per step is appended there; /loglevel "<n>" is accepted
//     /outputProgress "1"   prints "Progress: <step>%, <total>%,,<StepName>" lines on standard output
//     /username, /password, /webServerUsername, /webServerPassword "<value>"  accepted, not used
//   Exit code 0 on success, 1 on failure, 2 for a command line it does not know.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;

namespace DistillerStandIn
{
    internal static class Program
    {
        static readonly string[] ValueOptions =
            { "e", "logfile", "loglevel", "peaklist", "outputProgress", "username", "password", "webServerUsername", "webServerPassword" };

        static string logFile_;
        static bool progress_;

        static int Main(string[] args)
        {
            if (args.Length == 1 && args[0] == "/version")
            {
                Console.WriteLine(FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location).FileVersion);
                return 0;
            }
            if (args.Length == 1 && args[0] == "/features")
            {
                Console.WriteLine("2.2.1 peak lists for searching");
                Console.WriteLine("2.2.3 quantitation");
                return 0;
            }

            var opts = new Dictionary<string, string>();
            if (args.Length < 2 || args[1] != "/batch")
                return Usage("expected \"<project.rov>\" /batch <options>, /version or /features");
            for (int i = 2; i < args.Length; i++)
            {
                if (!args[i].StartsWith("/")) return Usage("unexpected argument " + args[i]);
                string name = args[i].Substring(1);
                if (name == "quantitate")
                    opts[name] = i + 1 < args.Length && !args[i + 1].StartsWith("/") ? args[++i] : "";
                else if (ValueOptions.Contains(name) && i + 1 < args.Length)
                    opts[name] = args[++i];
                else
                    return Usage("option /" + name + " is not known to this stand-in");
            }
            opts.TryGetValue("logfile", out logFile_);
            string progress;
            progress_ = opts.TryGetValue("outputProgress", out progress) && progress == "1";

            string projectPath = args[0];
            try
            {
                ProjectFile project = ProjectFile.Load(projectPath);
                Log("Project " + projectPath + ": sample " + project.Sample + " of " + project.DataFile);
                List<RawSample> samples = RawData.Read(project.DataFile);
                if (project.Sample > samples.Count)
                    throw new InvalidDataException(project.DataFile + " has " + samples.Count + " sample(s), no sample " + project.Sample);
                RawSample sample = samples[project.Sample - 1];

                if (opts.ContainsKey("peaklist"))
                    WritePeakList(project, sample, opts["peaklist"]);
                else if (opts.ContainsKey("quantitate"))
                    Quantitate(project, sample, opts["quantitate"]);
                else
                    return Usage("nothing to do: give /peaklist or /quantitate");
                Log("Done");
                return 0;
            }
            catch (Exception e)
            {
                string message = e.Message;
                Log("Error: " + message);
                Console.Error.WriteLine(message);
                string errFile;
                if (opts.TryGetValue("e", out errFile)) File.WriteAllText(errFile, message);
                return 1;
            }
        }

        static int Usage(string message)
        {
            Console.Error.WriteLine("MascotDistiller.exe (stand-in): " + message);
            return 2;
        }

        static void Log(string message)
        {
            if (!string.IsNullOrEmpty(logFile_))
                File.AppendAllText(logFile_, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + " " + message + "\n");
        }

        static void Progress(int done, int total, string step)
        {
            if (!progress_) return;
            int pct = total == 0 ? 100 : done * 100 / total;
            Console.WriteLine("Progress: " + pct + "%, " + pct + "%,," + step);
            Console.Out.Flush();
        }

        static void WritePeakList(ProjectFile project, RawSample sample, string target)
        {
            List<RawQuery> queries = RawData.Queries(sample);
            if (queries.Count == 0)
                throw new InvalidDataException("sample " + project.Sample + " (" + sample.Name + ") has no MS/MS scan with peaks");
            string tmp = target + ".part";
            using (var w = new StreamWriter(tmp, false, new UTF8Encoding(false)))
            {
                for (int i = 0; i < queries.Count; i++)
                {
                    RawData.WriteMgf(new[] { queries[i] }, w);
                    Progress(i + 1, queries.Count, "PeakPicking");
                }
            }
            if (File.Exists(target)) File.Delete(target);
            File.Move(tmp, target);
            project.SetSection("PeakLists", new[] { "Format=0", "File=" + target });
            project.Save();
            Log("Wrote " + queries.Count + " queries of sample " + sample.Name + " to " + target);
        }

        static void Quantitate(ProjectFile project, RawSample sample, string range)
        {
            List<RawQuery> queries = RawData.Queries(sample);
            int first = 1, last = queries.Count;
            if (range != "")
            {
                string[] bits = range.Split('-');
                bool ok = bits.Length <= 2 && int.TryParse(bits[0], out first);
                last = first;
                if (ok && bits.Length == 2) ok = int.TryParse(bits[1], out last);
                if (!ok || first < 1 || last < first)
                    throw new ArgumentException("quantitation range \"" + range + "\" is not <first>[-<last>]");
            }
            var lines = new List<string>
            {
                "Range=" + first + "-" + last,
                "ResultsFile=" + project.Value("SearchStatus", "ResultsFile")
            };
            var chosen = queries.Where(q => q.Number >= first && q.Number <= last).ToList();
            if (chosen.Count == 0)
                throw new InvalidDataException("no query of sample " + project.Sample + " in quantitation range " + first + "-" + last);
            for (int i = 0; i < chosen.Count; i++)
            {
                RawQuery q = chosen[i];
                double abundance = RawData.Abundance(sample, q.Scan.PrecursorMz);
                lines.Add("Query" + q.Number + "=" + q.Title + "|" + q.Scan.PrecursorMz.ToString("0.#####", System.Globalization.CultureInfo.InvariantCulture) + "|" + abundance.ToString("0.##", System.Globalization.CultureInfo.InvariantCulture));
                Progress(i + 1, chosen.Count, "AbundanceQuantitation");
            }
            project.SetSection("Quantitation", lines);
            project.Save();
            Log("Quantitated " + chosen.Count + " queries of sample " + sample.Name);
        }
    }
}
