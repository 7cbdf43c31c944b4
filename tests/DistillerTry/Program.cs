// TEST HARNESS (tests/VbTests/DistillerTests.vb), not part of the engine: runs the daemon engine (Service1.Main of Service.exe, loaded
// into this process) with the Distiller host stand-in taken as licensed, so that a Distiller task
// can be tried. The engine's own licence check stays as it is and runs: at its initialisation
// TestForDistiller asks the host's API, which refuses every licence, and reports the host
// unavailable. Once that initialisation is done, this harness sets, in this process only, what
// TestForDistiller sets after a licensed probe: DistillerAvailable, the host's folder
// (myDistillerPath: this program's folder, where the build puts MascotDistiller.exe), the API
// version, and the features the host program reports (/version, /features). Nothing is written to
// the registry or elsewhere, so the engine started on its own (Service.exe) still refuses a
// Distiller task with Error 9014. Tasks already running when the harness starts are taken up by
// the engine's initialisation, before the host counts as available, so they run without it.
//
//   mono DistillerTry.exe -debug      (the same environment as the engine's start: MONO_REGISTRY_PATH, ...)
using System;
using System.IO;
using System.Reflection;
using System.Threading;

namespace DistillerTry
{
    internal static class Program
    {
        [STAThread]
        static void Main(string[] args)
        {
            if (Array.IndexOf(args, "-debug") < 0)
            {
                Console.Error.WriteLine("usage: mono DistillerTry.exe -debug   (the engine in console mode)");
                Environment.Exit(2);
            }
            Type modGlobal = typeof(Service.Service1).Assembly.GetType("Service.modGlobal", true);
            var watcher = new Thread(() => TakeHostAsLicensed(modGlobal)) { IsBackground = true, Name = "DistillerTry" };
            watcher.Start();
            Service.Service1.Main(args);
        }

        static object Get(Type t, string name)
        {
            return t.GetField(name, BindingFlags.Public | BindingFlags.Static).GetValue(null);
        }

        static void Set(Type t, string name, object value)
        {
            t.GetField(name, BindingFlags.Public | BindingFlags.Static).SetValue(null, value);
        }

        // Waits for the engine's initialisation (TaskIndex is 0 until it is done), then does what
        // TestForDistiller does once the probe has passed.
        static void TakeHostAsLicensed(Type modGlobal)
        {
            while (Convert.ToInt32(Get(modGlobal, "TaskIndex")) == 0)
                Thread.Sleep(50);

            string folder = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar);
            string exe = Path.Combine(folder, "MascotDistiller.exe");
            var parts = (int[])new mdroapi.Distiller().Version;
            string version = MascotLib.Utilities.GetCommandOutput(exe, "/version").Trim();
            string features = MascotLib.Utilities.GetCommandOutput(exe, "/features");
            string[] words = (version + ".0.0.0").Split('.');
            long v = 0;
            for (int i = 0; i < 4; i++)
            {
                long w;
                v = v * 1000 + (long.TryParse(words[i], out w) ? w : 0);
            }

            Set(modGlobal, "sDistillerVersion", string.Join(".", parts));
            Set(modGlobal, "myDistillerPath", folder);
            Set(modGlobal, "MultiSiteMods", v >= 2004003000L);
            Set(modGlobal, "DistillerQuantOK", features.Contains("2.2.1") && features.Contains("2.2.3"));
            Set(modGlobal, "DistillerAvailable", true);
            MascotLib.Utilities.g_Log.AddEvent("Try harness: Distiller host stand-in version " + version + " in " + folder + " taken as licensed", false);
        }
    }
}
