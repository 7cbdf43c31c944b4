// Stand-in for the API of the Distiller host (the separate raw-data program the engine can import
// through). The real host can't be had, so this holds only what the engine and the helper library
// call, and is no licence: AgentMgr.Register refuses every licence, so the host always reports
// itself unlicensed, as on a machine without its licence.
using System;
using System.Runtime.InteropServices;

namespace mdroapi
{
    /// <summary>
    /// Raw-data formats the host reads. Values with the FolderFormat bit are formats whose data
    /// source is a folder rather than a single file.
    /// </summary>
    public enum mdroDataSourceFormat_e
    {
    }

    public static class MDROHelpers
    {
        internal const int FolderFormat = 0x100;

        public static bool IsFormatFolder(mdroDataSourceFormat_e format)
        {
            return ((int)format & FolderFormat) != 0;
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
}
