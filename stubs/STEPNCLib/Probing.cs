// Stand-in for the machining library: probing. Part of the stand-in classes of stubs/STEPNCLib; see
// Store.cs for the store and Tolerances.cs for faces and grades.
//
// A probe is a WORKPIECE_PROBING executable. Its values: "point" "x y z" (the initial point),
// "direction" "i j k", "faces" (the face it probes), "start" and "clear" (the distances given to
// PlanSetStartClear), "result" (the measured value) and "result_point" "x y z" (the measured
// position, when one was given). A probe's expected value is its initial point taken along its
// direction (point . unit direction); a measured position gives the measured value the same way.
// Planning a face that lies on a plane makes one probe at the plane's point, directed along the
// plane's normal (PlanUsingNormal, the default) or along +Z (PlanUsingZAxis), in the design's
// coordinates (the face's plane through its workpiece's placement, see Workpieces.cs); a face on
// no plane gives no probe (0). A probe's grade is its deviation (measured - expected) against the
// tightest tolerance on its face: -value/2 .. value/2, or lower .. upper for a plus/minus one.
//
// Files (one probe a line, numbers with a decimal point, lengths in the unit asked for: "inch",
// "millimeter", or "asis" for the design's unit):
//     initial data (ExportProbeInitialData):  probe_id,x,y,z,i,j,k
//     results (ExportProbeResultData, read by ImportProbeResultData):
//         probe_id,value        for a measured value
//         probe_id,x,y,z        for a measured position
//     The reader takes commas, spaces or tabs between fields and skips lines that name no probe
//     or do not parse (such as a header).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

namespace STEPNCLib.StandIn
{
    internal static class Probes
    {
        public static Entity Of(int id) { return Callouts.Of(id, "WORKPIECE_PROBING"); }

        public static List<int> All() { return Callouts.AllSteps().Where(s => s.Type == "WORKPIECE_PROBING").Select(s => s.Id).ToList(); }

        public static double[] Unit(Entity p)
        {
            var d = Callouts.Vector(p, "direction", 3);
            double n = Math.Sqrt(d[0] * d[0] + d[1] * d[1] + d[2] * d[2]);
            return n == 0 ? d : d.Select(v => v / n).ToArray();
        }

        public static double Along(Entity p, double[] point)
        {
            var u = Unit(p);
            return point[0] * u[0] + point[1] * u[1] + point[2] * u[2];
        }

        public static double Expected(Entity p) { return Along(p, Callouts.Vector(p, "point", 3)); }

        public static string Grade(Entity p)
        {
            if (p == null || !p.Has("result")) return "";
            var tols = Callouts.TolerancesOnFaces(Callouts.Faces(p.Id)).ToList();
            if (tols.Count == 0) return "";
            double best = double.MaxValue, lo = 0, hi = 0;
            foreach (var t in tols)
            {
                double l = Math.Min(t.GetDouble("lower"), t.GetDouble("upper")), h = Math.Max(t.GetDouble("lower"), t.GetDouble("upper"));
                if (!t.Has("upper") && !t.Has("lower")) { h = Math.Abs(t.GetDouble("value")) / 2; l = -h; }
                if (h - l < best) { best = h - l; lo = l; hi = h; }
            }
            return Callouts.Grade(p.GetDouble("result") - Expected(p), lo, hi);
        }

        /// <summary>The factor from the design's unit to the file's unit.</summary>
        public static double Factor(string unit)
        {
            var p = Structure.Project;
            string own = p == null ? "" : p.Get("units");
            if (unit == "millimeter" && own == "inch") return 25.4;
            if (unit == "inch" && own == "mm") return 1 / 25.4;
            return 1;
        }

        public static string Num(double d) { return d.ToString("R", CultureInfo.InvariantCulture); }

        public static void PutValue(Entity p, double value)
        {
            p.Set("result", value);
            p.Set("result_point", null);
            Store.Touch();
        }

        public static void PutPoint(Entity p, double x, double y, double z)
        {
            p.Set("result_point", Callouts.Vector(x, y, z));
            p.Set("result", Along(p, new[] { x, y, z }));
            Store.Touch();
        }
    }

    public partial class ToleranceClass
    {
        private double planStart, planClear;
        private bool planAlongZ;

        public void PlanSetStartClear(double start, double clear) { planStart = start; planClear = clear; }
        public void PlanUsingNormal() { planAlongZ = false; }
        public void PlanUsingZAxis() { planAlongZ = true; }

        private int PlanFace(int wp_id, int index, string name, int face_id)
        {
            Vec point, normal;
            if (!Workpieces.FacePlane(face_id, out point, out normal)) return 0;
            int id = Structure.InsertAfter("WORKPIECE_PROBING", name, index, wp_id);
            if (id == 0) return 0;
            var p = Store.Get(id);
            p.Set("point", Callouts.Vector(point.X, point.Y, point.Z));
            p.Set("direction", planAlongZ ? Callouts.Vector(0, 0, 1) : Callouts.Vector(normal.X, normal.Y, normal.Z));
            p.Set("faces", face_id);
            p.Set("start", planStart);
            p.Set("clear", planClear);
            return id;
        }
        public int PlanPlaneProbing(int wp_id, int index, string wp_name, int face_id, int num_u_points, int num_v_points) { return PlanFace(wp_id, index, wp_name, face_id); }
        public int PlanCylinderProbing(int wp_id, int index, string wp_name, int face_id, int num_u_points, int num_v_points) { return PlanFace(wp_id, index, wp_name, face_id); }
        public int PlanBSplineProbing(int wp_id, int index, string wp_name, int face_id, int num_u_points, int num_v_points) { return PlanFace(wp_id, index, wp_name, face_id); }

        public int GetProbeAllCount() { return Probes.All().Count; }
        public int GetProbeAllNext(int index) { return Callouts.Next(Probes.All(), index); }

        private static List<int> ProbesOf(int id)
        {
            var faces = new HashSet<int>(Callouts.Faces(id));
            return Probes.All().Where(p => Callouts.Faces(p).Any(faces.Contains)).ToList();
        }
        /// <summary>The probes of the faces of a tolerance, datum, feature, workingstep or face.</summary>
        public int GetToleranceProbeCount(int tol_id) { return ProbesOf(tol_id).Count; }
        public int GetToleranceProbeNext(int tol_id, int index) { return Callouts.Next(ProbesOf(tol_id), index); }

        public string GetProbeInitialData(int probe_or_ws_id, out double x, out double y, out double z, out double i, out double j, out double k)
        {
            var p = Probes.Of(probe_or_ws_id);
            var o = Callouts.Vector(p, "point", 3);
            var d = Callouts.Vector(p, "direction", 3);
            x = o[0]; y = o[1]; z = o[2]; i = d[0]; j = d[1]; k = d[2];
            return p == null ? "" : p.Get("name");
        }

        public double GetProbeResultData(int probe_or_ws_id, out double expected_value)
        {
            var p = Probes.Of(probe_or_ws_id);
            expected_value = p == null ? 0 : Probes.Expected(p);
            return p == null ? 0 : p.GetDouble("result");
        }

        public string GetProbeGrade(int probe_or_ws_id) { return Probes.Grade(Probes.Of(probe_or_ws_id)); }

        public void PutProbeResult(int index, double value)
        {
            var p = Probes.Of(Callouts.Next(Probes.All(), index));
            if (p != null) Probes.PutValue(p, value);
        }

        public void PutProbeResultXYZPos(int index, double x, double y, double z)
        {
            var p = Probes.Of(Callouts.Next(Probes.All(), index));
            if (p != null) Probes.PutPoint(p, x, y, z);
        }

        /// <summary>
        /// Gives the tolerance its measured value from the deviations (measured - expected) of the probes
        /// with results on its faces: a size or distance its nominal value moved by the mean deviation
        /// of the probes on its target faces (on all its faces when it names none), any other tolerance
        /// the spread of the deviations. Without such results nothing changes.
        /// </summary>
        public void EvaluateToleranceUsingProbeResults(int tol_id)
        {
            var t = Callouts.Of(tol_id, "TOLERANCE");
            if (t == null) return;
            bool sized = t.Get("type").EndsWith("_size") || t.Get("type").EndsWith("_distance");
            var targets = Callouts.Ids(t.Get("target"));
            var faces = new HashSet<int>(sized && targets.Count > 0 ? targets : Callouts.Faces(tol_id));
            var dev = Probes.All().Select(Probes.Of).Where(p => p.Has("result") && Callouts.Faces(p.Id).Any(faces.Contains))
                .Select(p => p.GetDouble("result") - Probes.Expected(p)).ToList();
            if (dev.Count == 0) return;
            t.Set("measured", sized ? t.GetDouble("value") + dev.Average() : dev.Max() - dev.Min());
            Store.Touch();
        }

        /// <summary>Completing the workpiece probing is probing math the stand-in does not do: nothing changes.</summary>
        public void WorkpieceCompleteProbing() { }

        public void ExportProbeInitialData(string filename, string unit)
        {
            double f = Probes.Factor(unit);
            var sb = new StringBuilder();
            foreach (var p in Probes.All().Select(Probes.Of))
            {
                var o = Callouts.Vector(p, "point", 3);
                var d = Callouts.Vector(p, "direction", 3);
                sb.Append(p.Id).Append(',').Append(string.Join(",", o.Select(v => Probes.Num(v * f)).Concat(d.Select(Probes.Num)))).Append('\n');
            }
            File.WriteAllText(filename, sb.ToString());
        }

        public void ExportProbeResultData(string filename, string unit)
        {
            double f = Probes.Factor(unit);
            var sb = new StringBuilder();
            foreach (var p in Probes.All().Select(Probes.Of).Where(p => p.Has("result")))
            {
                var values = p.Has("result_point") ? Callouts.Vector(p, "result_point", 3) : new[] { p.GetDouble("result") };
                sb.Append(p.Id).Append(',').Append(string.Join(",", values.Select(v => Probes.Num(v * f)))).Append('\n');
            }
            File.WriteAllText(filename, sb.ToString());
        }

        public void ImportProbeResultData(string filename, string unit)
        {
            double f = Probes.Factor(unit);
            foreach (var line in File.ReadAllLines(filename))
            {
                var fields = line.Split(new[] { ',', ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries);
                if (fields.Length != 2 && fields.Length != 4) continue;
                int id;
                var v = new double[fields.Length - 1];
                bool ok = int.TryParse(fields[0], NumberStyles.Integer, CultureInfo.InvariantCulture, out id);
                for (int n = 0; n < v.Length; n++) ok &= double.TryParse(fields[n + 1], NumberStyles.Float, CultureInfo.InvariantCulture, out v[n]);
                var p = Probes.Of(id);
                if (!ok || p == null) continue;
                if (fields.Length == 2) Probes.PutValue(p, v[0] / f);
                else Probes.PutPoint(p, v[0] / f, v[1] / f, v[2] / f);
            }
        }
    }

    public partial class AptStepMakerClass
    {
        /// <summary>Adds a probe at the point along the direction at the end of the main workplan.</summary>
        public void ProbeOperation(double x, double y, double z, double i, double j, double k)
        {
            var plan = Store.Get(Structure.MainWorkplan);
            if (plan == null) return;
            int id = Structure.InsertAfter("WORKPIECE_PROBING", "Probe", plan.Children.Count, plan.Id);
            Store.Get(id).Set("point", Callouts.Vector(x, y, z));
            Store.Get(id).Set("direction", Callouts.Vector(i, j, k));
        }
    }
}
