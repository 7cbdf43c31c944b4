// Stand-in for the search server (part of stubs/SearchServer, see Program.cs for the protocol):
// what happens to a search. It reads the multipart body the engine builds (clsJob.MakeUpload and
// MakeMime: FORMVER, USERID, the search parameters, COM, FILE with the peak list), checks it,
// records it on its task, moves the task along on each status poll and, on completion, writes
// the result file. It is not a search engine: the "top hit" is computed from the peak list by the
// rule in MakeResult, so that different input gives different results.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace SearchServerStandIn
{
    internal sealed class SearchRequest
    {
        // Form fields in the order sent; a name may repeat (MODS, IT_MODS, DB, ...).
        public List<KeyValuePair<string, string>> Fields = new List<KeyValuePair<string, string>>();
        public string PeakList;      // the FILE part's content, null when there is none
        public string FileName;      // the FILE part's filename (or the path sent as plain text)

        public List<string> All(string name)
        {
            return Fields.Where(f => f.Key.Equals(name, StringComparison.OrdinalIgnoreCase)).Select(f => f.Value).ToList();
        }

        public string One(string name)
        {
            return All(name).FirstOrDefault() ?? "";
        }
    }

    internal sealed class PeakListSummary
    {
        public int Queries;               // MS/MS blocks plus PMF mass lines
        public int Peaks;                 // fragment peak lines inside MS/MS blocks
        public List<double> Precursors = new List<double>();   // PEPMASS or PMF mass, per query
        public List<int> Charges = new List<int>();            // CHARGE of the block (0: none), -1 for PMF masses
        public Dictionary<string, string> Header = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);  // KEY=value lines outside blocks
    }

    internal static class Search
    {
        public const int ErrDatabase = 101, ErrPeakList = 102, ErrNotLoggedIn = 103, ErrUnknownTask = 104,
            ErrSpoofDenied = 105, ErrAlreadySubmitted = 106;

        // Text for ms-geterror.exe?<number>.
        public static string ErrorText(int number)
        {
            switch (number)
            {
                case ErrDatabase: return "Error 101: the database named in the search (DB) is not on this server";
                case ErrPeakList: return "Error 102: the peak list could not be parsed";
                case ErrNotLoggedIn: return "Error 103: security is enabled and the request has no valid session ID";
                case ErrUnknownTask: return "Error 104: unknown task ID";
                case ErrSpoofDenied: return "Error 105: the user may not search as another user (security task 22)";
                case ErrAlreadySubmitted: return "Error 106: a search was already submitted for this task ID";
                case 327: return "Error 327: the server is not functioning";
                default: return "Error " + number.ToString(CultureInfo.InvariantCulture) + ": unknown error number";
            }
        }

        // ---- multipart body ----

        static readonly Regex NameRx = new Regex("(?:^|;)\\s*name=\"([^\"]*)\"", RegexOptions.IgnoreCase);
        static readonly Regex FileNameRx = new Regex("filename=\"([^\"]*)\"", RegexOptions.IgnoreCase);

        // Parses a multipart/form-data body. The boundary is taken from the Content-Type (when
        // given) or from the body's first line starting with "--". Works on CRLF or LF lines.
        public static SearchRequest ParseMultipart(string body, string contentType)
        {
            string[] lines = body.Split('\n').Select(l => l.TrimEnd('\r')).ToArray();
            string boundary = null;
            if (contentType != null)
            {
                Match m = Regex.Match(contentType, "boundary=\"?([^\";\\r\\n]+)", RegexOptions.IgnoreCase);
                if (m.Success) boundary = "--" + m.Groups[1].Value.Trim();
            }
            if (boundary == null || !lines.Any(l => l == boundary))
                boundary = lines.FirstOrDefault(l => l.StartsWith("--"));
            var req = new SearchRequest();
            if (boundary == null) return req;

            int i = 0;
            while (i < lines.Length && lines[i] != boundary) i++;
            while (i < lines.Length && lines[i] == boundary)
            {
                i++;
                string name = null, fileName = null;
                bool hasFileName = false;
                for (; i < lines.Length && lines[i] != ""; i++)
                {
                    if (lines[i].StartsWith("Content-Disposition:", StringComparison.OrdinalIgnoreCase))
                    {
                        Match n = NameRx.Match(lines[i].Substring(20));
                        if (n.Success) name = n.Groups[1].Value;
                        Match f = FileNameRx.Match(lines[i]);
                        if (f.Success) { fileName = f.Groups[1].Value; hasFileName = true; }
                    }
                }
                i++;
                var content = new List<string>();
                for (; i < lines.Length && lines[i] != boundary && lines[i] != boundary + "--"; i++) content.Add(lines[i]);
                if (name == null) continue;
                if (name.Equals("FILE", StringComparison.OrdinalIgnoreCase))
                {
                    if (hasFileName)
                    {
                        req.FileName = fileName;
                        req.PeakList = string.Join("\n", content);
                    }
                    else
                    {
                        // FILE sent as plain text (clsJob.MakeMime with an intermediate): the first
                        // line is a path, anything after it is the peak list; with nothing after it
                        // the peak list is read from that path when it exists.
                        req.FileName = content.Count > 0 ? content[0] : "";
                        if (content.Count > 1 && content.Skip(1).Any(l => l.Trim() != ""))
                            req.PeakList = string.Join("\n", content.Skip(1));
                        else if (req.FileName != "" && File.Exists(req.FileName))
                            req.PeakList = File.ReadAllText(req.FileName);
                    }
                }
                else
                {
                    // A field's value is its content without the CRLF that ends the part.
                    while (content.Count > 0 && content[content.Count - 1] == "") content.RemoveAt(content.Count - 1);
                    req.Fields.Add(new KeyValuePair<string, string>(name, string.Join("\n", content)));
                }
            }
            return req;
        }

        // ---- peak list ----

        static bool TryNumber(string s, out double d)
        {
            return double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out d);
        }

        static bool AllNumbers(string[] tokens, int min, int max)
        {
            double d;
            return tokens.Length >= min && tokens.Length <= max && tokens.All(t => TryNumber(t, out d));
        }

        // Parses an MGF peak list (BEGIN IONS ... END IONS blocks with PEPMASS=, CHARGE=, TITLE=,
        // and "m/z [intensity [charge]]" peak lines) or a plain mass list (one "mass [intensity]"
        // a line, each line one PMF query); both may be mixed, as in MGF. Blank lines, comment
        // lines (# ; ! /) and KEY=value lines outside blocks are accepted and skipped.
        // The list cannot be parsed (null, with the reason in error) when a line is none of these,
        // when BEGIN IONS / END IONS do not pair up, or when a block has no numeric PEPMASS.
        public static PeakListSummary ParsePeakList(string text, out string error)
        {
            error = null;
            var s = new PeakListSummary();
            bool inBlock = false;
            double pepmass = double.NaN;
            int charge = 0, blockStart = 0;
            string[] lines = (text ?? "").Split('\n');
            for (int n = 0; n < lines.Length; n++)
            {
                string line = lines[n].Trim();
                string where = " (line " + (n + 1).ToString(CultureInfo.InvariantCulture) + ")";
                if (line == "" || "#;!/".IndexOf(line[0]) >= 0) continue;
                string[] tokens = line.Split(new[] { ' ', '\t', ',' }, StringSplitOptions.RemoveEmptyEntries);
                if (line.Equals("BEGIN IONS", StringComparison.OrdinalIgnoreCase))
                {
                    if (inBlock) { error = "BEGIN IONS inside a block" + where; return null; }
                    inBlock = true; pepmass = double.NaN; charge = 0; blockStart = n + 1;
                }
                else if (line.Equals("END IONS", StringComparison.OrdinalIgnoreCase))
                {
                    if (!inBlock) { error = "END IONS without BEGIN IONS" + where; return null; }
                    if (double.IsNaN(pepmass)) { error = "block starting at line " + blockStart + " has no numeric PEPMASS"; return null; }
                    s.Queries++; s.Precursors.Add(pepmass); s.Charges.Add(charge);
                    inBlock = false;
                }
                else if (line.Contains("=") && char.IsLetter(line[0]))
                {
                    int eq = line.IndexOf('=');
                    string key = line.Substring(0, eq).Trim().ToUpperInvariant();
                    string value = line.Substring(eq + 1).Trim();
                    if (!inBlock)
                    {
                        if (!s.Header.ContainsKey(key)) s.Header[key] = value;
                        continue;
                    }
                    if (key == "PEPMASS")
                    {
                        string first = value.Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault() ?? "";
                        if (!TryNumber(first, out pepmass)) { error = "PEPMASS is not a number" + where; return null; }
                    }
                    else if (key == "CHARGE")
                    {
                        Match m = Regex.Match(value, "\\d+");
                        if (m.Success) charge = int.Parse(m.Value, CultureInfo.InvariantCulture);
                    }
                }
                else if (inBlock && AllNumbers(tokens, 1, 3))
                {
                    s.Peaks++;
                }
                else if (!inBlock && AllNumbers(tokens, 1, 2))
                {
                    double mass;
                    TryNumber(tokens[0], out mass);
                    s.Queries++; s.Precursors.Add(mass); s.Charges.Add(-1);
                }
                else
                {
                    error = "unreadable line \"" + (line.Length > 40 ? line.Substring(0, 40) + "..." : line) + "\"" + where;
                    return null;
                }
            }
            if (inBlock) { error = "block starting at line " + blockStart + " has no END IONS"; return null; }
            return s;
        }

        // ---- result ----

        // The rule ("top hit" computed from the peak list, not searched):
        //   checksum  = (sum over queries of round(precursor m/z x 1000)) mod 99991
        //   h1        = "SIM" + checksum as 5 digits
        //   h1_mass   = round(sum over queries of the neutral mass): (m/z - 1.007276) x charge for an
        //               MS/MS query with CHARGE (m/z - 1.007276 without one), the mass itself for PMF
        //   h1_score  = 10 x queries + (checksum mod 37)
        //   sigscoreprot = 20 + 2 x queries
        //   num_hits  = 1 when there is at least one query, else 0 (and no h1 lines)
        //   reptype   = "protein" for a PMF search, else "peptide"
        public static List<KeyValuePair<string, string>> MakeResult(SearchRequest req, PeakListSummary pl,
            string taskId, string userName)
        {
            var r = new List<KeyValuePair<string, string>>();
            Action<string, string> add = (k, v) => r.Add(new KeyValuePair<string, string>(k, State.OneLine(v)));
            string search = req.One("SEARCH");
            List<string> dbs = Databases(req);
            add("release", (dbs.FirstOrDefault() ?? "") + ".fasta");
            add("title", req.One("COM"));
            add("database", string.Join(",", dbs));
            add("search", search);
            string format;
            add("format", req.One("FORMAT") != "" ? req.One("FORMAT") : (pl.Header.TryGetValue("FORMAT", out format) ? format : ""));
            add("task_id", taskId);
            add("user", userName ?? req.One("USERNAME"));
            add("userid", req.One("USERID"));
            add("peaklist", req.FileName ?? "");
            add("date", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture));
            add("queries", pl.Queries.ToString(CultureInfo.InvariantCulture));
            add("peaks", pl.Peaks.ToString(CultureInfo.InvariantCulture));
            long sum = 0;
            double neutral = 0;
            for (int q = 0; q < pl.Queries; q++)
            {
                double m = pl.Precursors[q];
                sum += (long)Math.Round(m * 1000);
                int z = pl.Charges[q];
                neutral += z < 0 ? m : (m - 1.007276) * Math.Max(z, 1);
            }
            long checksum = ((sum % 99991) + 99991) % 99991;
            int score = 10 * pl.Queries + (int)(checksum % 37);
            add("num_hits", pl.Queries > 0 ? "1" : "0");
            if (pl.Queries > 0)
            {
                string acc = "SIM" + checksum.ToString("D5", CultureInfo.InvariantCulture);
                add("h1", acc);
                add("h1_text", "Simulated protein " + acc + " from " + string.Join(",", dbs) + " (" +
                    pl.Queries.ToString(CultureInfo.InvariantCulture) + " queries)");
                add("h1_mass", ((long)Math.Round(neutral)).ToString(CultureInfo.InvariantCulture));
                add("h1_score", score.ToString(CultureInfo.InvariantCulture));
                add("h1_db", dbs.FirstOrDefault() ?? "");
            }
            add("reptype", search.Equals("PMF", StringComparison.OrdinalIgnoreCase) ? "protein" : "peptide");
            add("sigscoreprot", (20 + 2 * pl.Queries).ToString(CultureInfo.InvariantCulture));
            add("resultsperlscript", "master_results.pl");
            // One line per field name; a repeated field (MODS, IT_MODS, ...) gives its values joined by ",".
            foreach (var name in req.Fields.Select(f => f.Key).Distinct(StringComparer.OrdinalIgnoreCase))
                add("param_" + name, string.Join(",", req.All(name)));
            return r;
        }

        // DB may be sent once a database or once with a comma-separated list.
        public static List<string> Databases(SearchRequest req)
        {
            return req.All("DB").SelectMany(v => v.Split(',')).Select(v => v.Trim()).Where(v => v != "").ToList();
        }

        // ---- the task's life ----

        // Records a posted (or piped) search on its task. Returns the text to answer with; ok is
        // false when the search could not be recorded (unknown task, already submitted) or failed.
        public static string Submit(State st, string taskId, string sessionId, string body, string contentType, out bool ok)
        {
            bool recorded = false;
            string reply = st.Locked(() =>
            {
                var task = st.LoadTask(taskId);
                if (task == null) return ErrorText(ErrUnknownTask) + " (" + taskId + ")";
                if (task["status"] != "id_assigned") return ErrorText(ErrAlreadySubmitted) + " (" + taskId + ")";

                SearchRequest req = ParseMultipart(body, contentType);
                User user = st.SessionUser(sessionId);
                task["search"] = req.One("SEARCH");
                task["database"] = string.Join(",", Databases(req));
                task["title"] = req.One("COM");
                task["submitted"] = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
                if (user != null) task["user"] = user.Name;

                Func<int, string, string> fail = (number, text) =>
                {
                    task["status"] = "error";
                    task["error"] = number.ToString(CultureInfo.InvariantCulture);
                    task["error_text"] = text;
                    st.SaveTask(task);
                    return text;
                };

                bool securityOn = st.SecurityOn;
                if (securityOn && user == null)
                    return fail(ErrNotLoggedIn, ErrorText(ErrNotLoggedIn));
                string userId = req.One("USERID");
                if (securityOn && userId != "" && userId != user.Id.ToString(CultureInfo.InvariantCulture)
                    && !user.MayPerform(State.TaskSpoofOtherUser))
                    return fail(ErrSpoofDenied, "Error 105: user " + user.Name + " may not search as user id " + userId);

                List<string> known = st.Databases();
                List<string> dbs = Databases(req);
                if (dbs.Count == 0)
                    return fail(ErrDatabase, "Error 101: the search names no database (DB)");
                string missing = dbs.FirstOrDefault(d => !known.Contains(d, StringComparer.OrdinalIgnoreCase));
                if (missing != null)
                    return fail(ErrDatabase, "Error 101: database " + missing + " is not on this server (databases: " + string.Join(", ", known) + ")");

                string why = null;
                PeakListSummary pl = null;
                if (req.PeakList == null) why = "the search has no FILE part";
                else pl = ParsePeakList(req.PeakList, out why);
                if (pl == null)
                    return fail(ErrPeakList, "Error 102: the peak list could not be parsed: " + why);

                var result = MakeResult(req, pl, taskId, user == null ? null : user.Name);
                State.WriteKeyValues(st.PendingResultFile(taskId), result);
                task["queries"] = pl.Queries.ToString(CultureInfo.InvariantCulture);
                task["stages"] = pl.Queries > 1 ? "2" : "1";
                task["status"] = "queued";
                st.SaveTask(task);
                recorded = true;
                return "Search received for task " + taskId + ": " + pl.Queries.ToString(CultureInfo.InvariantCulture) + " queries, status queued";
            });
            ok = recorded;
            return reply;
        }

        static readonly string[] StageNames = { "searching", "reporting" };

        // The key=value answer to a status poll; a poll moves the task one step on:
        // queued -> running (step 0) [-> running (step 1) for more than one query] -> complete.
        // With advance false (ms-searchcontrol --status) the task is only read.
        public static string Status(State st, string taskId, bool advance)
        {
            return st.Locked(() =>
            {
                var task = st.LoadTask(taskId);
                if (task == null) return "status=error\nerror=" + ErrUnknownTask + "\n";
                string status = task["status"];
                var sb = new StringBuilder("status=" + status + "\n");
                int step, stages;
                int.TryParse(task.ContainsKey("step") ? task["step"] : "0", out step);
                int.TryParse(task.ContainsKey("stages") ? task["stages"] : "1", out stages);
                switch (status)
                {
                    case "queued":
                        if (advance) { task["status"] = "running"; task["step"] = "0"; }
                        break;
                    case "running":
                        sb.Append("stage=").Append(StageNames[Math.Min(step, StageNames.Length - 1)]).Append('\n');
                        sb.Append("step=").Append(step).Append('\n');
                        if (advance)
                        {
                            if (step + 1 < stages) task["step"] = (step + 1).ToString(CultureInfo.InvariantCulture);
                            else Complete(st, task);
                        }
                        break;
                    case "complete":
                        sb.Append("file=").Append(task["file"]).Append('\n');
                        break;
                    case "error":
                        sb.Append("error=").Append(task["error"]).Append('\n');
                        break;
                }
                if (advance) st.SaveTask(task);
                return sb.ToString();
            });
        }

        // Writes the task's result file under data/ and marks the task complete.
        static void Complete(State st, Dictionary<string, string> task)
        {
            string file = st.NewResultFile();
            var lines = new List<KeyValuePair<string, string>>();
            lines.Add(new KeyValuePair<string, string>("file", file));
            string pending = st.PendingResultFile(task["task_id"]);
            lines.AddRange(State.ReadKeyValues(pending));
            State.WriteKeyValues(st.ResolveDataPath(file), lines);
            File.Delete(pending);
            task["status"] = "complete";
            task["file"] = file;
            task.Remove("step");
        }

        // client.pl?last_error: the text of the task's error, "" when it has none.
        public static string LastError(State st, string taskId)
        {
            return st.Locked(() =>
            {
                var task = st.LoadTask(taskId);
                if (task == null) return "problem=Unknown task ID " + taskId + "\n";
                return task["status"] == "error" && task.ContainsKey("error_text") ? task["error_text"] : "";
            });
        }

        // ---- export ----

        // export_dat_2.pl: the result as CSV (default), XML (export_format=XML) or the result file
        // itself (export_format=MascotDAT), with the columns asked for by prot_acc=1, prot_desc=1,
        // prot_score=1, prot_mass=1 (all four when none is asked for). Returns the part's content and
        // its file extension.
        public static string Export(Dictionary<string, string> result, Dictionary<string, string> query, out string ext)
        {
            string fmt;
            query.TryGetValue("export_format", out fmt);
            fmt = (fmt ?? "CSV").Trim();
            Func<string, string> get = k => { string v; return result.TryGetValue(k, out v) ? v : ""; };
            if (fmt.Equals("MascotDAT", StringComparison.OrdinalIgnoreCase))
            {
                ext = "dat";
                return string.Join("\n", result.Select(kv => kv.Key + "=" + kv.Value));
            }
            string[] all = { "prot_acc", "prot_desc", "prot_score", "prot_mass" };
            var cols = all.Where(c => { string v; return query.TryGetValue(c, out v) && v == "1"; }).ToList();
            if (cols.Count == 0) cols = all.ToList();
            Func<string, string> cell = c =>
                c == "prot_acc" ? get("h1") : c == "prot_desc" ? get("h1_text") : c == "prot_score" ? get("h1_score") : get("h1_mass");
            bool hit = get("num_hits") != "0" && get("h1") != "";
            if (fmt.Equals("XML", StringComparison.OrdinalIgnoreCase))
            {
                ext = "xml";
                var x = new StringBuilder("<?xml version=\"1.0\" encoding=\"UTF-8\"?>\n<search_export>\n");
                x.Append("  <header file=\"").Append(Xml(get("file"))).Append("\" title=\"").Append(Xml(get("title")))
                 .Append("\" database=\"").Append(Xml(get("database"))).Append("\" queries=\"").Append(Xml(get("queries"))).Append("\"/>\n");
                x.Append("  <hits>\n");
                if (hit)
                {
                    x.Append("    <hit number=\"1\">");
                    foreach (string c in cols) x.Append("<").Append(c).Append(">").Append(Xml(cell(c))).Append("</").Append(c).Append(">");
                    x.Append("</hit>\n");
                }
                x.Append("  </hits>\n</search_export>");
                return x.ToString();
            }
            ext = "csv";
            var sb = new StringBuilder();
            sb.Append("Header\n");
            sb.Append("Search title,").Append(Csv(get("title"))).Append('\n');
            sb.Append("Result file,").Append(Csv(get("file"))).Append('\n');
            sb.Append("Database,").Append(Csv(get("database"))).Append('\n');
            sb.Append("Search type,").Append(Csv(get("search"))).Append('\n');
            sb.Append("Queries,").Append(get("queries")).Append('\n');
            sb.Append("Hits,").Append(get("num_hits")).Append('\n');
            sb.Append('\n');
            sb.Append("prot_hit_num,").Append(string.Join(",", cols)).Append('\n');
            if (hit) sb.Append("1,").Append(string.Join(",", cols.Select(c => Csv(cell(c))))).Append('\n');
            return sb.ToString().TrimEnd('\n');
        }

        static string Csv(string s)
        {
            return s.IndexOfAny(new[] { ',', '"' }) >= 0 ? "\"" + s.Replace("\"", "\"\"") + "\"" : s;
        }

        public static string Xml(string s)
        {
            return System.Security.SecurityElement.Escape(s ?? "");
        }
    }
}
