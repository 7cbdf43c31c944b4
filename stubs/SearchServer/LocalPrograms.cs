// Stand-in for the search server (part of stubs/SearchServer, see Program.cs for the protocol):
// the three programs of a "local install" (the engine's local execution). They are
// SearchServer.exe copied as x-cgi/ms-status.exe, bin/ms-searchcontrol.exe and cgi/nph-mascot.exe, and
// find the state folder they share with the running server in <installDir>/state-folder.txt.
using System;
using System.IO;
using System.Net.Sockets;
using System.Text;

namespace SearchServerStandIn
{
    internal static class LocalPrograms
    {
        // <installDir>/state-folder.txt, one line: the state folder's path.
        static State OpenState()
        {
            string conf = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "state-folder.txt");
            if (!File.Exists(conf))
            {
                Console.Error.WriteLine("no " + Path.GetFullPath(conf) + " (make-local-install.sh writes it)");
                return null;
            }
            string folder = File.ReadAllText(conf).Trim();
            return Directory.Exists(folder) ? new State(folder) : null;
        }

        // x-cgi/ms-status.exe: exit 0 while the server named in server.txt answers on its port.
        public static int Status()
        {
            State st = OpenState();
            if (st == null) return 1;
            string port;
            if (!st.Locked(() => State.ReadKeyValues(st.ServerFile)).TryGetValue("port", out port))
            {
                Console.WriteLine("search server is not running");
                return 1;
            }
            try
            {
                using (var c = new TcpClient())
                {
                    c.Connect("127.0.0.1", int.Parse(port));
                }
                if (st.Fatal)
                {
                    Console.WriteLine("search server on port " + port + " is not functioning (state folder holds 'fatal')");
                    return 1;
                }
                Console.WriteLine("search server is running on port " + port);
                return 0;
            }
            catch (Exception)
            {
                Console.WriteLine("search server is not running");
                return 1;
            }
        }

        static string Arg(string[] args, string name)
        {
            for (int i = 0; i + 1 < args.Length; i++)
                if (args[i].Equals(name, StringComparison.OrdinalIgnoreCase)) return args[i + 1].Trim('"');
            return "";
        }

        // bin/ms-searchcontrol.exe --status --taskID "<id>": prints the task's status lines, as
        // client.pl?status gives them, without moving the task on.
        public static int SearchControl(string[] args)
        {
            State st = OpenState();
            if (st == null) return 1;
            if (Array.IndexOf(args, "--status") < 0)
            {
                Console.Error.WriteLine("usage: ms-searchcontrol.exe --status --taskID <id>");
                return 2;
            }
            string status = Search.Status(st, Arg(args, "--taskID"), false);
            Console.Write(status);
            return status.StartsWith("status=error") ? 1 : 0;
        }

        // cgi/nph-mascot.exe 1 --taskID <id> [--sessionID <sid>]: the multipart search on standard
        // input, recorded on the task as a posted one is.
        public static int Cgi(string[] args)
        {
            State st = OpenState();
            if (st == null) return 1;
            string body;
            using (var r = new StreamReader(Console.OpenStandardInput(), new UTF8Encoding(false))) body = r.ReadToEnd();
            bool ok;
            string msg = Search.Submit(st, Arg(args, "--taskID"), Arg(args, "--sessionID"), body, null, out ok);
            Console.WriteLine(msg);
            return ok ? 0 : 1;
        }
    }
}
