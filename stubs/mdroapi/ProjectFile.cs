// Stand-in for the Distiller host's project file (*.rov), part of the host API stand-in
// (stubs/mdroapi) and built into the host program stand-in (stubs/Distiller) as well. A project is
// one sample of one raw data file. It is a text file of sections, each "[Name]" followed by its
// lines, until the next section:
//   [Project]       DataFile=<raw data file>  and  Sample=<1-based sample number>
//   [PeakLists]     Format=<peak list format>  and  File=<peak list written for the sample>
//   [SearchStatus]  the search of the peak list: TaskId=, Title=, Server=, ResultsFile=,
//                   SubmittedAt=, StatusMsg=, ErrorCode=  (written by the engine)
//   [Quantitation]  the quantitation result (written by the host program)
// Other sections (such as [ProcOpts] and [Rover], the other project streams) are kept as they are.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace DistillerStandIn
{
    internal sealed class ProjectFile
    {
        public readonly string Path;
        // Section names in file order, each with its lines.
        readonly List<KeyValuePair<string, List<string>>> sections_ = new List<KeyValuePair<string, List<string>>>();

        ProjectFile(string path)
        {
            Path = path;
        }

        public static ProjectFile New(string path, string dataFile, int sample)
        {
            var p = new ProjectFile(path);
            p.SetSection("Project", new[] { "DataFile=" + dataFile, "Sample=" + sample });
            return p;
        }

        public static ProjectFile Load(string path)
        {
            var p = new ProjectFile(path);
            List<string> current = null;
            foreach (string line in File.ReadAllLines(path))
            {
                if (line.StartsWith("[") && line.EndsWith("]"))
                {
                    current = new List<string>();
                    p.sections_.Add(new KeyValuePair<string, List<string>>(line.Substring(1, line.Length - 2), current));
                }
                else if (current != null && line.Length > 0)
                    current.Add(line);
            }
            if (p.Value("Project", "DataFile") == "" || p.Sample < 1)
                throw new InvalidDataException(path + " is not a project: no [Project] DataFile and Sample");
            return p;
        }

        public string DataFile { get { return Value("Project", "DataFile"); } }

        public int Sample
        {
            get
            {
                int n;
                return int.TryParse(Value("Project", "Sample"), out n) ? n : 0;
            }
        }

        public string Section(string name)
        {
            var s = sections_.FirstOrDefault(kv => kv.Key == name);
            return s.Value == null ? "" : string.Join("\n", s.Value);
        }

        public void SetSection(string name, IEnumerable<string> lines)
        {
            var list = lines.Where(l => !string.IsNullOrEmpty(l) && !l.StartsWith("[")).ToList();
            int i = sections_.FindIndex(kv => kv.Key == name);
            if (i < 0)
                sections_.Add(new KeyValuePair<string, List<string>>(name, list));
            else
                sections_[i] = new KeyValuePair<string, List<string>>(name, list);
        }

        public string Value(string section, string key)
        {
            foreach (string line in Section(section).Split('\n'))
                if (line.StartsWith(key + "="))
                    return line.Substring(key.Length + 1);
            return "";
        }

        // Written to a temporary file first and moved over the project, so that a reader never
        // sees half a project.
        public void Save()
        {
            var sb = new StringBuilder();
            sb.Append("# project of the Distiller host stand-in\n");
            foreach (var kv in sections_)
            {
                sb.Append("[").Append(kv.Key).Append("]\n");
                foreach (string l in kv.Value) sb.Append(l).Append("\n");
            }
            string tmp = Path + ".tmp";
            File.WriteAllText(tmp, sb.ToString(), new UTF8Encoding(false));
            if (File.Exists(Path)) File.Delete(Path);
            File.Move(tmp, Path);
        }
    }
}
