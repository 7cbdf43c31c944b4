// Stand-in for the Distiller host (part of stubs/Distiller, see Program.cs): the raw data file it
// reads, and the plain work it does on it. The same source is built into MascotDistiller.exe and
// into the host API stand-in (stubs/mdroapi), which counts the samples of a file with it.
//
// RAW DATA FILE: text, one item a line, fields separated by blanks; blank lines and lines starting
// with '#' are ignored; numbers use '.' as decimal point.
//   SAMPLE <name>                                  starts a sample; what follows belongs to it
//   SCAN <number> <retention time, seconds> 1      a survey (MS) scan
//   SCAN <number> <retention time, seconds> 2 <precursor m/z> <charge>   a fragment (MS/MS) scan
//   <m/z> <intensity>                              a data point of the scan above
// A SCAN before any SAMPLE, a data point before any SCAN, or a line of another form is an error
// (with its line number). A file without SAMPLE lines holds no samples.
//
// PEAK LIST (one MGF per sample): each MS/MS scan of the sample with at least one peak becomes a
// query, in file order. Its peaks: data points of zero intensity are dropped, the rest are sorted
// by m/z, and neighbours less than 0.05 apart are one peak, at their intensity-weighted mean m/z
// with the sum of their intensities. The query is written as
//   BEGIN IONS / TITLE=<sample name>, scan <number> / PEPMASS=<precursor m/z> / CHARGE=<z>+ /
//   RTINSECONDS=<rt> / SCANS=<number> / "<m/z> <intensity>" lines / END IONS
//
// QUANTITATION (per sample): the abundance of a query is the sum of the intensities of the data
// points of the sample's survey scans that lie within 0.02 of the query's precursor m/z.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

namespace DistillerStandIn
{
    internal sealed class RawScan
    {
        public int Number;
        public double RetentionTime;
        public int MsLevel;
        public double PrecursorMz;
        public int Charge;
        public List<double[]> Points = new List<double[]>();   // {m/z, intensity}
    }

    internal sealed class RawSample
    {
        public string Name;
        public List<RawScan> Scans = new List<RawScan>();
    }

    internal sealed class RawQuery
    {
        public int Number;          // 1-based, in peak list order
        public RawScan Scan;
        public List<double[]> Peaks;
        public string Title;
    }

    internal static class RawData
    {
        const double PeakJoin = 0.05, QuantTolerance = 0.02;
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        public static List<RawSample> Read(string path)
        {
            var samples = new List<RawSample>();
            RawScan scan = null;
            int lineNo = 0;
            foreach (string raw in File.ReadAllLines(path))
            {
                lineNo++;
                string line = raw.Trim();
                if (line.Length == 0 || line.StartsWith("#")) continue;
                string[] f = line.Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries);
                try
                {
                    if (f[0] == "SAMPLE")
                    {
                        samples.Add(new RawSample { Name = line.Substring(6).Trim() });
                        scan = null;
                    }
                    else if (f[0] == "SCAN")
                    {
                        if (samples.Count == 0) throw new FormatException("SCAN before any SAMPLE");
                        scan = new RawScan
                        {
                            Number = int.Parse(f[1], Inv),
                            RetentionTime = double.Parse(f[2], Inv),
                            MsLevel = int.Parse(f[3], Inv)
                        };
                        if (scan.MsLevel == 2)
                        {
                            scan.PrecursorMz = double.Parse(f[4], Inv);
                            scan.Charge = int.Parse(f[5], Inv);
                        }
                        else if (scan.MsLevel != 1 || f.Length != 4)
                            throw new FormatException("a SCAN is of level 1, or of level 2 with precursor m/z and charge");
                        samples[samples.Count - 1].Scans.Add(scan);
                    }
                    else if (f.Length == 2)
                    {
                        if (scan == null) throw new FormatException("data point before any SCAN");
                        scan.Points.Add(new[] { double.Parse(f[0], Inv), double.Parse(f[1], Inv) });
                    }
                    else
                        throw new FormatException("not a SAMPLE, SCAN or data point line");
                }
                catch (Exception e) when (e is FormatException || e is IndexOutOfRangeException || e is OverflowException)
                {
                    throw new FormatException(path + " line " + lineNo + ": " + e.Message);
                }
            }
            return samples;
        }

        public static List<double[]> PickPeaks(RawScan scan)
        {
            var peaks = new List<double[]>();
            double sumI = 0, sumMzI = 0, lastMz = double.NaN;
            foreach (double[] p in scan.Points.Where(p => p[1] > 0).OrderBy(p => p[0]))
            {
                if (sumI > 0 && p[0] - lastMz >= PeakJoin)
                {
                    peaks.Add(new[] { sumMzI / sumI, sumI });
                    sumI = 0; sumMzI = 0;
                }
                sumI += p[1];
                sumMzI += p[0] * p[1];
                lastMz = p[0];
            }
            if (sumI > 0) peaks.Add(new[] { sumMzI / sumI, sumI });
            return peaks;
        }

        public static List<RawQuery> Queries(RawSample sample)
        {
            var queries = new List<RawQuery>();
            foreach (RawScan s in sample.Scans.Where(s => s.MsLevel == 2))
            {
                List<double[]> peaks = PickPeaks(s);
                if (peaks.Count == 0) continue;
                queries.Add(new RawQuery
                {
                    Number = queries.Count + 1,
                    Scan = s,
                    Peaks = peaks,
                    Title = sample.Name + ", scan " + s.Number
                });
            }
            return queries;
        }

        public static void WriteMgf(IEnumerable<RawQuery> queries, TextWriter w)
        {
            foreach (RawQuery q in queries)
            {
                w.WriteLine("BEGIN IONS");
                w.WriteLine("TITLE=" + q.Title);
                w.WriteLine("PEPMASS=" + q.Scan.PrecursorMz.ToString("0.#####", Inv));
                w.WriteLine("CHARGE=" + q.Scan.Charge + "+");
                w.WriteLine("RTINSECONDS=" + q.Scan.RetentionTime.ToString("0.###", Inv));
                w.WriteLine("SCANS=" + q.Scan.Number);
                foreach (double[] p in q.Peaks)
                    w.WriteLine(p[0].ToString("0.#####", Inv) + " " + p[1].ToString("0.##", Inv));
                w.WriteLine("END IONS");
            }
        }

        public static double Abundance(RawSample sample, double mz)
        {
            return sample.Scans.Where(s => s.MsLevel == 1)
                .SelectMany(s => s.Points)
                .Where(p => Math.Abs(p[0] - mz) <= QuantTolerance)
                .Sum(p => p[1]);
        }
    }
}
