// STAND-IN for a vendor's data converter: the external program an import filter of
// daemon_di_utils.xml names (its path is the registry preference named like the filter). It reads
// a raw-data file of the plain text form below and writes the MS/MS scans as a peak list.
//
// INPUT (a text file; blank lines and lines starting with '#' are ignored):
//   SCAN <number> MS<level> [<precursor m/z> <charge>]   starts a scan; MS/MS scans (level 2 or more)
//                                                        need the precursor m/z and charge
//   <m/z> <intensity>                                    a peak of the current scan
// Example:
//   SCAN 1 MS1
//   500.25 1000
//   SCAN 2 MS2 500.25 2
//   200.1 100
//
// COMMAND LINE:  Converter.exe -in <data file> [-out <file> | -outdir <folder>] [-format mgf|dta] [-minint <x>]
//   -out <file>      MGF to that file
//   -outdir <folder> MGF to <folder>/<data file name without extension>.peaks.mgf, or with -format dta one
//                    DTA file per MS/MS scan: <folder>/<name>.<scan>.<scan>.<charge>.DTA, whose first line
//                    is "MH+ charge" (MH+ = m/z * charge - (charge - 1) * 1.007276) and the peaks after it
//                    (extension in capitals: the engine looks for *.DTA, and names are case-sensitive here)
//   neither          MGF to standard output
//   -minint <x>      leaves out peaks of intensity below x (default 0: all peaks)
// Each MGF spectrum is BEGIN IONS, TITLE=<data file name> scan <number>, PEPMASS=<m/z>, CHARGE=<z>+, the
// peaks, END IONS. A data file without MS/MS scans gives no output at all (no file, nothing printed).
// EXIT: 0 done; 1 bad command line, unreadable data file or a line that can't be read (message on
// standard error).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;

namespace ConverterStandIn
{
    internal sealed class Scan
    {
        public int Number;
        public int Level;
        public double Precursor;
        public int Charge;
        public List<double[]> Peaks = new List<double[]>();
    }

    internal static class Program
    {
        private const double Proton = 1.007276;
        private static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        private static int Main(string[] args)
        {
            string input = null, output = null, outDir = null, format = "mgf";
            double minIntensity = 0;
            try
            {
                for (int i = 0; i < args.Length; i++)
                {
                    string value = i + 1 < args.Length ? args[i + 1] : null;
                    switch (args[i])
                    {
                        case "-in": input = value; i++; break;
                        case "-out": output = value; i++; break;
                        case "-outdir": outDir = value; i++; break;
                        case "-format": format = (value ?? "").ToLowerInvariant(); i++; break;
                        case "-minint": minIntensity = double.Parse(value, Inv); i++; break;
                        default: throw new ArgumentException("unknown argument " + args[i]);
                    }
                }
                if (input == null) throw new ArgumentException("no data file (-in)");
                if (format != "mgf" && format != "dta") throw new ArgumentException("unknown format " + format);
                if (format == "dta" && outDir == null) throw new ArgumentException("DTA files need -outdir");

                List<Scan> scans = Read(input, minIntensity);
                if (scans.Count == 0) return 0;
                string name = Path.GetFileNameWithoutExtension(input);
                if (format == "dta")
                {
                    foreach (Scan s in scans)
                        File.WriteAllText(Path.Combine(outDir, string.Format(Inv, "{0}.{1}.{1}.{2}.DTA", name, s.Number, s.Charge)), Dta(s));
                }
                else
                {
                    string mgf = Mgf(scans, Path.GetFileName(input));
                    if (output == null && outDir != null) output = Path.Combine(outDir, name + ".peaks.mgf");
                    if (output == null) Console.Out.Write(mgf);
                    else File.WriteAllText(output, mgf);
                }
                return 0;
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine("Converter: " + ex.Message);
                return 1;
            }
        }

        // The MS/MS scans of the data file, with their peaks of at least minIntensity.
        private static List<Scan> Read(string input, double minIntensity)
        {
            var scans = new List<Scan>();
            Scan current = null;
            int lineNumber = 0;
            foreach (string raw in File.ReadAllLines(input))
            {
                lineNumber++;
                string line = raw.Trim();
                if (line == "" || line.StartsWith("#")) continue;
                string[] f = line.Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries);
                try
                {
                    if (f[0] == "SCAN")
                    {
                        current = new Scan { Number = int.Parse(f[1], Inv), Level = int.Parse(f[2].Substring(2), Inv) };
                        if (!f[2].StartsWith("MS")) throw new FormatException();
                        if (current.Level >= 2)
                        {
                            current.Precursor = double.Parse(f[3], Inv);
                            current.Charge = int.Parse(f[4], Inv);
                            scans.Add(current);
                        }
                    }
                    else if (current != null && f.Length == 2)
                    {
                        var peak = new[] { double.Parse(f[0], Inv), double.Parse(f[1], Inv) };
                        if (peak[1] >= minIntensity) current.Peaks.Add(peak);
                    }
                    else throw new FormatException();
                }
                catch (Exception e) when (e is FormatException || e is IndexOutOfRangeException || e is ArgumentException || e is OverflowException)
                {
                    throw new InvalidDataException(string.Format("{0} line {1} can't be read: {2}", input, lineNumber, raw));
                }
            }
            return scans;
        }

        private static string Mgf(List<Scan> scans, string fileName)
        {
            var sb = new StringBuilder();
            foreach (Scan s in scans)
            {
                sb.Append("BEGIN IONS\n");
                sb.AppendFormat(Inv, "TITLE={0} scan {1}\n", fileName, s.Number);
                sb.AppendFormat(Inv, "PEPMASS={0}\n", s.Precursor);
                sb.AppendFormat(Inv, "CHARGE={0}+\n", s.Charge);
                foreach (double[] p in s.Peaks) sb.AppendFormat(Inv, "{0} {1}\n", p[0], p[1]);
                sb.Append("END IONS\n");
            }
            return sb.ToString();
        }

        private static string Dta(Scan s)
        {
            var sb = new StringBuilder();
            sb.AppendFormat(Inv, "{0} {1}\n", Math.Round(s.Precursor * s.Charge - (s.Charge - 1) * Proton, 6), s.Charge);
            foreach (double[] p in s.Peaks) sb.AppendFormat(Inv, "{0} {1}\n", p[0], p[1]);
            return sb.ToString();
        }
    }
}
