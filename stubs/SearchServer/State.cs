// Stand-in for the search server (part of stubs/SearchServer, see Program.cs for the protocol):
// the state folder shared by the HTTP server and the three local programs. It holds
//   users.txt      the users (format below; a default one is written when missing)
//   databases.txt  the database names a search may name, one per line (default written when missing)
//   server.txt     written by the running server: pid=, port=, security=0|1, version=
//   sessions/<id>  one file per login session, holding the user name
//   tasks/<id>.task  one file per task id handed out (key=value lines), tasks/<id>.res its pending result
//   data/<yyyyMMdd>/F<nnnnnn>.dat  the result files of completed searches
//   fatal          if present, MS_STATUSXML reports error code 327 (server not functioning)
// Every read and write happens under state.lock (a file opened exclusively), so the server and the
// local programs can work on the folder at the same time.
//
// users.txt: one user a line, fields separated by '|', lines starting with '#' are comments:
//   name|password|user id|user type|full name|email|tasks
// tasks is a comma-separated list of security task numbers the user may perform, or "all".
// Task 19 = may use the daemon, 22 = may search as another user.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;

namespace SearchServerStandIn
{
    internal sealed class User
    {
        public string Name, Password, FullName, Email;
        public int Id, Type;
        public bool AllTasks;
        public HashSet<int> Tasks = new HashSet<int>();

        public bool MayPerform(int task) { return AllTasks || Tasks.Contains(task); }
    }

    internal sealed class State
    {
        public const int TaskDaemonClient = 19;
        public const int TaskSpoofOtherUser = 22;

        // The security task numbers the engine asks about; with security off every one is permitted.
        public static readonly int[] AllTaskNumbers = { TaskDaemonClient, TaskSpoofOtherUser };

        const string DefaultUsers =
            "# name|password|user id|user type|full name|email|tasks (comma-separated security task numbers, or all)\n" +
            "# task 19 = may use the daemon, 22 = may search as another user\n" +
            "admin|admin|1|0|Administrator|admin@localhost|all\n" +
            "daemon|daemon|2|0|Daemon User|daemon@localhost|1,2,3,4,9,10,18,19\n" +
            "nodaemon|nodaemon|3|0|No Daemon User|nodaemon@localhost|1,2,3,4,9,10,18\n" +
            "guest|guest|4|1|Guest User|guest@localhost|1,2\n";

        const string DefaultDatabases = "SwissProt\nNCBIprot\ncontaminants\n";

        static readonly object InProcessLock = new object();
        static int lockDepth;

        public readonly string Folder;

        public State(string folder)
        {
            Folder = Path.GetFullPath(folder);
            Directory.CreateDirectory(Folder);
            Directory.CreateDirectory(Path.Combine(Folder, "sessions"));
            Directory.CreateDirectory(Path.Combine(Folder, "tasks"));
            Directory.CreateDirectory(Path.Combine(Folder, "data"));
            Locked(() =>
            {
                if (!File.Exists(UsersFile)) File.WriteAllText(UsersFile, DefaultUsers);
                if (!File.Exists(DatabasesFile)) File.WriteAllText(DatabasesFile, DefaultDatabases);
                return 0;
            });
        }

        public string UsersFile { get { return Path.Combine(Folder, "users.txt"); } }
        public string DatabasesFile { get { return Path.Combine(Folder, "databases.txt"); } }
        public string ServerFile { get { return Path.Combine(Folder, "server.txt"); } }
        public string DataFolder { get { return Path.Combine(Folder, "data"); } }
        public bool Fatal { get { return File.Exists(Path.Combine(Folder, "fatal")); } }

        // Runs f holding both the in-process lock and the state folder's lock file.
        public T Locked<T>(Func<T> f)
        {
            lock (InProcessLock)
            {
                // Re-entrant: a call made while this thread already holds the lock just runs.
                if (lockDepth > 0) return f();
                string lockPath = Path.Combine(Folder, "state.lock");
                DateTime until = DateTime.Now.AddSeconds(30);
                FileStream fs = null;
                while (fs == null)
                {
                    try { fs = new FileStream(lockPath, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None); }
                    catch (IOException)
                    {
                        if (DateTime.Now > until) throw;
                        Thread.Sleep(50);
                    }
                }
                lockDepth++;
                try { return f(); }
                finally { lockDepth--; fs.Dispose(); }
            }
        }

        // ---- server.txt ----

        public static Dictionary<string, string> ReadKeyValues(string path)
        {
            var d = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            if (!File.Exists(path)) return d;
            foreach (string line in File.ReadAllLines(path))
            {
                int eq = line.IndexOf('=');
                if (eq > 0) d[line.Substring(0, eq)] = line.Substring(eq + 1);
            }
            return d;
        }

        public static void WriteKeyValues(string path, IEnumerable<KeyValuePair<string, string>> values)
        {
            var sb = new StringBuilder();
            foreach (var kv in values) sb.Append(kv.Key).Append('=').Append(OneLine(kv.Value)).Append('\n');
            string tmp = path + ".tmp";
            File.WriteAllText(tmp, sb.ToString());
            if (File.Exists(path)) File.Delete(path);
            File.Move(tmp, path);
        }

        public static string OneLine(string s)
        {
            return (s ?? "").Replace("\r", " ").Replace("\n", " ");
        }

        public bool SecurityOn
        {
            get
            {
                string v;
                return Locked(() => ReadKeyValues(ServerFile)).TryGetValue("security", out v) && v == "1";
            }
        }

        // ---- users and databases ----

        public List<User> Users()
        {
            return Locked(() =>
            {
                var list = new List<User>();
                foreach (string raw in File.ReadAllLines(UsersFile))
                {
                    string line = raw.Trim();
                    if (line == "" || line.StartsWith("#")) continue;
                    string[] f = line.Split('|');
                    if (f.Length < 7) continue;
                    var u = new User
                    {
                        Name = f[0].Trim(), Password = f[1], FullName = f[4].Trim(), Email = f[5].Trim()
                    };
                    int.TryParse(f[2].Trim(), out u.Id);
                    int.TryParse(f[3].Trim(), out u.Type);
                    foreach (string t in f[6].Split(','))
                    {
                        int n;
                        if (t.Trim().Equals("all", StringComparison.OrdinalIgnoreCase)) u.AllTasks = true;
                        else if (int.TryParse(t.Trim(), out n)) u.Tasks.Add(n);
                    }
                    list.Add(u);
                }
                return list;
            });
        }

        public User FindUser(string name)
        {
            return Users().FirstOrDefault(u => u.Name.Equals(name ?? "", StringComparison.OrdinalIgnoreCase));
        }

        public List<string> Databases()
        {
            return Locked(() => File.ReadAllLines(DatabasesFile).Select(l => l.Trim())
                .Where(l => l != "" && !l.StartsWith("#")).ToList());
        }

        // ---- sessions ----

        public string NewSession(string userName)
        {
            var bytes = new byte[10];
            using (var rng = System.Security.Cryptography.RandomNumberGenerator.Create()) rng.GetBytes(bytes);
            string id = BitConverter.ToString(bytes).Replace("-", "").ToLowerInvariant();
            Locked(() => { File.WriteAllText(Path.Combine(Folder, "sessions", id), userName); return 0; });
            return id;
        }

        // The user of a session, or null when the id is not a live session.
        public User SessionUser(string sessionId)
        {
            if (string.IsNullOrEmpty(sessionId) || sessionId.Any(c => !char.IsLetterOrDigit(c))) return null;
            string path = Path.Combine(Folder, "sessions", sessionId);
            string name = Locked(() => File.Exists(path) ? File.ReadAllText(path).Trim() : null);
            return name == null ? null : FindUser(name);
        }

        public bool EndSession(string sessionId)
        {
            if (string.IsNullOrEmpty(sessionId) || sessionId.Any(c => !char.IsLetterOrDigit(c))) return false;
            string path = Path.Combine(Folder, "sessions", sessionId);
            return Locked(() =>
            {
                if (!File.Exists(path)) return false;
                File.Delete(path);
                return true;
            });
        }

        // ---- tasks ----

        static bool ValidTaskId(string id)
        {
            return !string.IsNullOrEmpty(id) && id.All(char.IsDigit);
        }

        string TaskFile(string id) { return Path.Combine(Folder, "tasks", id + ".task"); }
        public string PendingResultFile(string id) { return Path.Combine(Folder, "tasks", id + ".res"); }

        // Hands out the next task id (one more than the highest handed out, starting at 1001) and
        // records it as id_assigned. Call under Locked.
        public string NewTaskId(string userName)
        {
            long max = 1000;
            foreach (string f in Directory.GetFiles(Path.Combine(Folder, "tasks"), "*.task"))
            {
                long n;
                if (long.TryParse(Path.GetFileNameWithoutExtension(f), out n) && n > max) max = n;
            }
            string id = (max + 1).ToString(CultureInfo.InvariantCulture);
            var t = new Dictionary<string, string>();
            t["task_id"] = id;
            t["status"] = "id_assigned";
            t["user"] = userName ?? "";
            t["created"] = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
            SaveTask(t);
            return id;
        }

        // The task record, or null for an id never handed out. Call under Locked.
        public Dictionary<string, string> LoadTask(string id)
        {
            if (!ValidTaskId(id) || !File.Exists(TaskFile(id))) return null;
            return ReadKeyValues(TaskFile(id));
        }

        public void SaveTask(Dictionary<string, string> task)
        {
            WriteKeyValues(TaskFile(task["task_id"]), task);
        }

        // The next result file number: one more than the highest F<n>.dat under data/.
        public string NewResultFile()
        {
            int max = 0;
            foreach (string f in Directory.GetFiles(DataFolder, "F*.dat", SearchOption.AllDirectories))
            {
                int n;
                if (int.TryParse(Path.GetFileNameWithoutExtension(f).Substring(1), out n) && n > max) max = n;
            }
            string day = DateTime.Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture);
            Directory.CreateDirectory(Path.Combine(DataFolder, day));
            return "../data/" + day + "/F" + (max + 1).ToString("D6", CultureInfo.InvariantCulture) + ".dat";
        }

        // Maps a result file name as the engine sends it ("../data/20261215/F000001.dat", or the
        // same without "../", or a URL path containing "/data/") to its path in the state folder;
        // null when it does not name a file under data/.
        public string ResolveDataPath(string name)
        {
            if (string.IsNullOrEmpty(name)) return null;
            string n = name.Replace('\\', '/');
            int i = n.IndexOf("/data/", StringComparison.Ordinal);
            string rest = i >= 0 ? n.Substring(i + 6) : (n.StartsWith("data/") ? n.Substring(5) : null);
            if (string.IsNullOrEmpty(rest)) return null;
            string root = Path.GetFullPath(DataFolder) + Path.DirectorySeparatorChar;
            string full = Path.GetFullPath(Path.Combine(DataFolder, rest));
            return full.StartsWith(root, StringComparison.Ordinal) ? full : null;
        }
    }
}
