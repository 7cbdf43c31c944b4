// STAND-IN for the search server the engine submits its searches to (the real one is a whole search
// engine that can't be had here). It is not a search engine: it answers every request the engine
// sends, computing each answer from the request (the task ids it hands out, the parameters and peak
// list it was sent), and keeps its state (users, databases, sessions, tasks, result files) in a
// state folder (see State.cs for its layout and the users.txt format).
//
// START:  mono SearchServer.exe <port> <stateFolder> [--security] [--version <x.y.z>]
//   Listens on http://127.0.0.1:<port>/ and http://localhost:<port>/ (any path prefix, so BaseUrl may be
//   http://127.0.0.1:<port>/cgi/ or http://127.0.0.1:<port>/<anything>/cgi/). --security turns login
//   security on (default off). --version sets the version it reports (default 2.8.3).
//   Each request is handled by the last segment of its URL path; a path containing /data/ is a result file.
//
// LOCAL PROGRAMS: the same SearchServer.exe, copied under these names, is the "local install" the
// engine pipes a search to (modGlobal.GetMascotExecutablePath, clsJob.ExecMascot).
// make-local-install.sh <installDir> <stateFolder> copies them to a folder and writes <installDir>/state-folder.txt (the state folder they share with the server):
//   x-cgi/ms-status.exe                  exit 0 while the server (server.txt's port) answers, else 1
//   bin/ms-searchcontrol.exe --status --taskID "<id>"   prints the task's status lines (does not advance it)
//   cgi/nph-mascot.exe 1 --taskID <id> [--sessionID <sid>]   reads the multipart search on standard input
//                                        and records it on the task exactly like the HTTP POST
//
// PROTOCOL (replies are text/plain key=value lines ending in "\n" unless said otherwise):
// GET  get_params.pl?Show=MS_STATUSXML     XML with <msst:errorcode>0</msst:errorcode>; 327 when the state
//                                          folder holds a file named "fatal" (the server counts as down)
// POST login.pl  (form: display=nothing&onerrdisplay=nothing&action=<a>[&username=&password=])
// GET  login.pl?...&action=logout&sessionID=<sid>
//   every reply has the three lines  error=<n>  errorstring=<text>  sessionID=<sid or empty>
//   logout (security on or off) -> error=0 (session ended) or error=-3 (no such session)
//   security off: any other action -> error=0, sessionID=security_off
//   security on:  issecuritydisabled -> error=-1;  login -> error=0 and a new sessionID, -5 no user name,
//                 -4 unknown user or wrong password;  webauthentication -> error=-6 (not available);
//                 guestlogin -> a session for the user "guest" if users.txt has one, else error=-7
// GET|HEAD client.pl?version               "Version <x.y.z>"
// GET  get_params.pl?Show=MS_USERS[&sessionID=<sid>]
//   one line per user: "name","id","type","full name","email". Security off: every user. Security on:
//   the session's user first, then (only if that user may perform task 22) every other user; nothing
//   without a valid session.
// GET  get_params.pl?Show=MS_TASKS[&sessionID=<sid>]
//   one security task number per line that the session's user may perform (19 = may use the daemon,
//   22 = may search as another user); security off: every task; security on without a valid session: nothing.
// GET  client.pl?create_task_id[&sessionID=<sid>]
//   taskID=<n>  actionstring=nph-mascot.exe   (task ids count up from 1001; the task is now id_assigned)
//   problem=<text> when security is on and there is no valid session
// POST <actionstring>?1+--taskID+<id>[+--sessionID+<sid>][+-batch]   multipart/form-data search
//   (fields as clsJob.MakeUpload/MakeMime build them; FILE holds the peak list). Reply: a small HTML page.
//   The search is recorded on its task: status queued, or status error with one of these numbers:
//     101 the DB field names a database not in databases.txt (or no DB field)
//     102 the peak list cannot be parsed (rule in Search.ParsePeakList) or there is no FILE part
//     103 security on and no valid session   105 USERID of another user without task 22
//     104 unknown task id                     106 a search was already posted for this task id
//   Peak lists: MGF (BEGIN IONS ... END IONS, PEPMASS=, CHARGE=, TITLE=, "m/z [intensity [charge]]" lines)
//   and plain mass lists (PMF: one "mass [intensity]" per line, each line a query).
// GET  client.pl?status&task_id=<id>[&sessionID=<sid>]
//   status=id_assigned|queued|running|complete|error; while running also stage=<searching|reporting>
//   and step=<n>; when complete file=<result file relative to cgi/, e.g. ../data/20261215/F000001.dat>;
//   on error error=<number>. Each status request moves a posted search one step on:
//   queued -> running step=0 [-> running step=1 when it has more than one query] -> complete.
//   An unknown task id gives status=error, error=104.
// GET  <BaseUrl>/../data/<yyyyMMdd>/F<nnnnnn>.dat   the result file: key=value lines file=, release=,
//   title=, database=, search=, format=, task_id=, user=, userid=, peaklist=, date=, queries=, peaks=,
//   num_hits=, h1=, h1_text=, h1_mass=, h1_score=, h1_db= (h lines only when num_hits=1), reptype=,
//   sigscoreprot=, resultsperlscript=, param_<NAME>= for every form field sent.
//   The top hit is computed from the peak list by the rule in Search.MakeResult (h1=SIM<checksum of the
//   precursor masses>, h1_mass=sum of neutral masses, h1_score=10 x queries + checksum mod 37,
//   sigscoreprot=20 + 2 x queries); 0 queries give num_hits=0 and no h lines.
// GET  export_dat_2.pl?file=<file>&[sessionID=<sid>&]<export fields>
//   multipart/mixed reply with one part, "Content-Disposition: attachment; filename=F<nnnnnn>.<ext>",
//   holding the result as CSV (default), XML (export_format=XML) or key=value lines (export_format=MascotDAT);
//   404 when the file does not exist, 403 when security is on and there is no valid session.
// GET  client.pl?last_error&task_id=<id>     the text of the task's error ("" when it has none;
//   problem=Unknown task ID <id> for an unknown task)
// GET  ms-geterror.exe?<number>              the general text of an error number
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;
using System.Threading;

namespace SearchServerStandIn
{
    internal static class Program
    {
        public const string ActionString = "nph-mascot.exe";

        static State state;
        static bool security;
        static string version = "2.8.3";

        static int Main(string[] args)
        {
            string self = Path.GetFileName(Assembly.GetEntryAssembly().Location).ToLowerInvariant();
            switch (self)
            {
                case "ms-status.exe": return LocalPrograms.Status();
                case "ms-searchcontrol.exe": return LocalPrograms.SearchControl(args);
                case ActionString: return LocalPrograms.Cgi(args);
            }

            int port;
            if (args.Length < 2 || !int.TryParse(args[0], out port))
            {
                Console.Error.WriteLine("usage: mono SearchServer.exe <port> <stateFolder> [--security] [--version <x.y.z>]");
                return 2;
            }
            for (int i = 2; i < args.Length; i++)
            {
                if (args[i] == "--security") security = true;
                else if (args[i] == "--version" && i + 1 < args.Length) version = args[++i];
            }
            state = new State(args[1]);
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Prefixes.Add("http://localhost:" + port + "/");
            listener.Start();
            state.Locked(() =>
            {
                State.WriteKeyValues(state.ServerFile, new Dictionary<string, string>
                {
                    { "pid", System.Diagnostics.Process.GetCurrentProcess().Id.ToString(CultureInfo.InvariantCulture) },
                    { "port", port.ToString(CultureInfo.InvariantCulture) },
                    { "security", security ? "1" : "0" },
                    { "version", version }
                });
                return 0;
            });
            Console.WriteLine("Search server stand-in on http://127.0.0.1:" + port + "/ state " + state.Folder +
                              " security " + (security ? "on" : "off") + " version " + version);
            while (true)
            {
                HttpListenerContext ctx = listener.GetContext();
                ThreadPool.QueueUserWorkItem(_ => Handle(ctx));
            }
        }

        // ---- request helpers ----

        static string Decode(string s)
        {
            return Uri.UnescapeDataString(s.Replace('+', ' '));
        }

        // Query or form pairs; a bare word (client.pl?status) becomes a key with value "".
        static Dictionary<string, string> ParsePairs(string q)
        {
            var d = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            foreach (string p in (q ?? "").Split('&'))
            {
                if (p == "") continue;
                int eq = p.IndexOf('=');
                string k = Decode(eq < 0 ? p : p.Substring(0, eq)).Trim();
                if (!d.ContainsKey(k)) d[k] = eq < 0 ? "" : Decode(p.Substring(eq + 1));
            }
            return d;
        }

        static string Get(Dictionary<string, string> d, string k)
        {
            string v;
            return d.TryGetValue(k, out v) ? v : "";
        }

        static void Reply(HttpListenerContext ctx, int code, string contentType, string body)
        {
            byte[] b = new UTF8Encoding(false).GetBytes(body);
            ctx.Response.StatusCode = code;
            ctx.Response.ContentType = contentType;
            ctx.Response.ContentLength64 = b.Length;
            if (ctx.Request.HttpMethod != "HEAD") ctx.Response.OutputStream.Write(b, 0, b.Length);
            ctx.Response.OutputStream.Close();
        }

        static void Text(HttpListenerContext ctx, string body) { Reply(ctx, 200, "text/plain; charset=utf-8", body); }

        static void Html(HttpListenerContext ctx, int code, string title, string body)
        {
            Reply(ctx, code, "text/html; charset=utf-8", "<html><head><title>" + Search.Xml(title) +
                  "</title></head><body><h1>" + Search.Xml(title) + "</h1>\n" + body + "</body></html>\n");
        }

        // The session's user, or null (no session, or security off).
        static User SessionUser(Dictionary<string, string> q, HttpListenerRequest req)
        {
            return state.SessionUser(Get(q, "sessionID"));
        }

        static void Handle(HttpListenerContext ctx)
        {
            try
            {
                HttpListenerRequest req = ctx.Request;
                string raw = req.RawUrl;
                int qm = raw.IndexOf('?');
                string path = Decode(qm < 0 ? raw : raw.Substring(0, qm));
                string query = qm < 0 ? "" : raw.Substring(qm + 1);
                string script = path.Substring(path.LastIndexOf('/') + 1).ToLowerInvariant();
                Console.WriteLine(DateTime.Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture) + " " + req.HttpMethod + " " + raw);
                var q = ParsePairs(query);

                if (script == ActionString && req.HttpMethod == "POST") { PostSearch(ctx, query); return; }
                switch (script)
                {
                    case "client.pl": Client(ctx, q); return;
                    case "login.pl": Login(ctx, q); return;
                    case "get_params.pl": GetParams(ctx, q); return;
                    case "export_dat_2.pl": ExportDat(ctx, q); return;
                    case "ms-geterror.exe":
                        int n;
                        if (int.TryParse(Decode(query).Trim(), out n)) Text(ctx, Search.ErrorText(n));
                        else Text(ctx, "problem=No error number\n");
                        return;
                }
                if (path.Contains("/data/")) { ResultFile(ctx, path); return; }
                Html(ctx, 404, "Not Found", "<p>The search server stand-in has no " + Search.Xml(path) + "</p>");
            }
            catch (Exception ex)
            {
                Console.WriteLine("error: " + ex);
                try { Html(ctx, 500, "Fatal Error", "<pre>" + Search.Xml(ex.Message) + "</pre>"); } catch { }
            }
        }

        // ---- client.pl ----

        static void Client(HttpListenerContext ctx, Dictionary<string, string> q)
        {
            if (q.ContainsKey("version"))
            {
                Text(ctx, "Version " + version + "\n");
            }
            else if (q.ContainsKey("create_task_id"))
            {
                User u = SessionUser(q, ctx.Request);
                if (security && u == null) { Text(ctx, "problem=Not logged in: a valid sessionID is required\n"); return; }
                string id = state.Locked(() => state.NewTaskId(u == null ? "" : u.Name));
                Text(ctx, "taskID=" + id + "\nactionstring=" + ActionString + "\n");
            }
            else if (q.ContainsKey("status"))
            {
                Text(ctx, Search.Status(state, Get(q, "task_id"), true));
            }
            else if (q.ContainsKey("last_error"))
            {
                Text(ctx, Search.LastError(state, Get(q, "task_id")));
            }
            else
            {
                Text(ctx, "problem=Unknown client.pl request\n");
            }
        }

        // ---- login.pl ----

        static void Login(HttpListenerContext ctx, Dictionary<string, string> q)
        {
            var p = new Dictionary<string, string>(q, StringComparer.OrdinalIgnoreCase);
            if (ctx.Request.HttpMethod == "POST")
            {
                string body;
                using (var r = new StreamReader(ctx.Request.InputStream, Encoding.UTF8)) body = r.ReadToEnd();
                foreach (var kv in ParsePairs(body.Trim())) p[kv.Key] = kv.Value;
            }
            string action = Get(p, "action").ToLowerInvariant();
            Func<int, string, string, string> answer = (e, text, sid) =>
                "error=" + e.ToString(CultureInfo.InvariantCulture) + "\nerrorstring=" + text.Replace("=", "-") + "\nsessionID=" + sid + "\n";

            if (action == "logout")
            {
                Text(ctx, state.EndSession(Get(p, "sessionID")) ? answer(0, "", "") : answer(-3, "No such session", ""));
                return;
            }
            if (!security)
            {
                Text(ctx, answer(0, "", "security_off"));
                return;
            }
            switch (action)
            {
                case "issecuritydisabled":
                    Text(ctx, answer(-1, "Security is enabled on this server", ""));
                    return;
                case "login":
                    string name = Get(p, "username"), pwd = Get(p, "password");
                    if (name == "") { Text(ctx, answer(-5, "A user name is required", "")); return; }
                    User u = state.FindUser(name);
                    if (u == null || u.Password != pwd) { Text(ctx, answer(-4, "Unknown user or wrong password", "")); return; }
                    Text(ctx, answer(0, "", state.NewSession(u.Name)));
                    return;
                case "webauthentication":
                    Text(ctx, answer(-6, "Web server authentication is not available", ""));
                    return;
                case "guestlogin":
                    User g = state.FindUser("guest");
                    Text(ctx, g == null ? answer(-7, "Guest login is not enabled", "") : answer(0, "", state.NewSession(g.Name)));
                    return;
                default:
                    Text(ctx, answer(-2, "Unknown login action " + action, ""));
                    return;
            }
        }

        // ---- get_params.pl ----

        static void GetParams(HttpListenerContext ctx, Dictionary<string, string> q)
        {
            string show = Get(q, "Show").ToUpperInvariant();
            if (show == "MS_STATUSXML")
            {
                bool fatal = state.Fatal;
                var sb = new StringBuilder("<?xml version=\"1.0\" encoding=\"UTF-8\"?>\n");
                sb.Append("<msst:status xmlns:msst=\"urn:search-server-stand-in:status\">\n");
                sb.Append("  <msst:errorcode>").Append(fatal ? 327 : 0).Append("</msst:errorcode>\n");
                sb.Append("  <msst:errorstring>").Append(fatal ? "The server is not functioning (state folder holds 'fatal')" : "").Append("</msst:errorstring>\n");
                sb.Append("</msst:status>\n");
                Reply(ctx, 200, "text/xml; charset=utf-8", sb.ToString());
            }
            else if (show == "MS_USERS")
            {
                User me = SessionUser(q, ctx.Request);
                List<User> all = state.Users();
                IEnumerable<User> list;
                if (!security) list = all;
                else if (me == null) list = new User[0];
                else if (me.MayPerform(State.TaskSpoofOtherUser)) list = new[] { me }.Concat(all.Where(u => u.Name != me.Name));
                else list = new[] { me };
                Text(ctx, string.Concat(list.Select(u => "\"" + u.Name + "\",\"" + u.Id + "\",\"" + u.Type + "\",\"" +
                                                         u.FullName + "\",\"" + u.Email + "\"\n")));
            }
            else if (show == "MS_TASKS")
            {
                User me = SessionUser(q, ctx.Request);
                IEnumerable<int> tasks;
                if (!security) tasks = State.AllTaskNumbers;
                else if (me == null) tasks = new int[0];
                else tasks = me.AllTasks ? State.AllTaskNumbers : me.Tasks.OrderBy(t => t).ToArray();
                Text(ctx, string.Concat(tasks.Select(t => t.ToString(CultureInfo.InvariantCulture) + "\n")));
            }
            else
            {
                Text(ctx, "problem=Unknown Show=" + show + "\n");
            }
        }

        // ---- the search ----

        static void PostSearch(HttpListenerContext ctx, string query)
        {
            // "1+--taskID+1001+--sessionID+ab12+-batch": the arguments are joined with "+".
            string[] words = query.Split(new[] { '+', '&', ' ' }, StringSplitOptions.RemoveEmptyEntries).Select(Decode).ToArray();
            string taskId = "", sessionId = "";
            for (int i = 0; i + 1 < words.Length; i++)
            {
                if (words[i].Equals("--taskID", StringComparison.OrdinalIgnoreCase)) taskId = words[i + 1];
                if (words[i].Equals("--sessionID", StringComparison.OrdinalIgnoreCase)) sessionId = words[i + 1];
            }
            string body;
            using (var r = new StreamReader(ctx.Request.InputStream, new UTF8Encoding(false))) body = r.ReadToEnd();
            bool ok;
            string msg = Search.Submit(state, taskId, sessionId, body, ctx.Request.Headers["Content-Type"], out ok);
            Console.WriteLine("  task " + taskId + ": " + msg);
            Html(ctx, 200, ok ? "Search submitted" : "Search failed", "<p>" + Search.Xml(msg) + "</p>\n");
        }

        static Dictionary<string, string> ReadResult(string file)
        {
            string path = state.ResolveDataPath(file);
            if (path == null) return null;
            return state.Locked(() => File.Exists(path) ? State.ReadKeyValues(path) : null);
        }

        static void ResultFile(HttpListenerContext ctx, string path)
        {
            string full = state.ResolveDataPath(path);
            string text = full == null ? null : state.Locked(() => File.Exists(full) ? File.ReadAllText(full) : null);
            if (text == null) Html(ctx, 404, "Not Found", "<p>No result file " + Search.Xml(path) + "</p>");
            else Text(ctx, text);
        }

        static void ExportDat(HttpListenerContext ctx, Dictionary<string, string> q)
        {
            string file = Get(q, "file");
            if (security && SessionUser(q, ctx.Request) == null)
            {
                Html(ctx, 403, "Fatal Error", "<p>" + Search.Xml(Search.ErrorText(Search.ErrNotLoggedIn)) + "</p>");
                return;
            }
            var r = ReadResult(file);
            if (r == null) { Html(ctx, 404, "Fatal Error", "<p>No result file " + Search.Xml(file) + "</p>"); return; }
            string ext;
            string data = Search.Export(r, q, out ext);
            string name = Path.GetFileNameWithoutExtension(file.Replace('\\', '/').Split('/').Last());
            string boundary = "StandInExportBoundary" + name;
            string mime = "Content-Type: text/" + (ext == "xml" ? "xml" : ext == "csv" ? "csv" : "plain") + "\r\n" +
                          "Content-Disposition: attachment; filename=" + name + "." + ext + "\r\n\r\n";
            Reply(ctx, 200, "multipart/mixed; boundary=" + boundary,
                  "--" + boundary + "\r\n" + mime + data.Replace("\n", "\r\n") + "\r\n--" + boundary + "--\r\n");
        }
    }
}
