// Stand-in for the machining library: tolerances, datums, surface texture and the face status that
// the view colours faces by. Part of the stand-in classes of stubs/STEPNCLib; see Store.cs for the
// store, Features.cs for features and Probing.cs for probing.
//
// TOLERANCE: a tolerance or surface texture callout. Children are its faces (ADVANCED_FACE ids).
//     "type"    what GetToleranceType reports: the ISO name, lower case, e.g. "flatness_tolerance",
//               "diameter_size", "linear_distance"; "SURFACE_TEXTURE_PARAMETER" for surface texture
//     "value"   the nominal value; "upper", "lower" the plus/minus deviations of sizes and distances
//     "measured" the current (measured) value; "unit" the unit of the values
//     "datums"  the datum references, space separated, each a label with an optional (M), (L)
//               or (S) modifier, e.g. "A B(M)"
//     "target"  the ids of the children that are target faces of a distance (space separated);
//               the other children are its origin faces
//     "parameter", "method" the surface texture parameter name (Ra, ...) and measuring method
// DATUM: Children are its faces, or its DATUM_TARGET entities for a datum defined by targets.
//     "label", "modifier" ("Maximum material condition", "Least material condition");
//     "workpiece" names the WORKPIECE of a datum that has no faces.
// DATUM_TARGET: "kind" TARGET_POINT, TARGET_STRAIGHT_LINE, TARGET_CIRCLE or TARGET_RECTANGLE;
//     "location" "x y z", "axis" "i j k", "ref_direction" "a b c", "length", "width", "diameter".
// GEOMETRIC_SET: a set of points shown on a workpiece (it comes only with opened data). "workpiece"
//     names its WORKPIECE; Children are its POINT entities, each with "name" and "location" "x y z".
// A MACHINING_WORKINGSTEP's faces are those of its feature; one with no feature keeps them in its
// value "faces" (space separated), as does a WORKPIECE_PROBING (the face it probes).
//
// Grades: a tolerance's limits are value+lower .. value+upper when it has plus/minus, else
// 0 .. value. A measured value inside them is "tolerance green", outside by less than the width of
// the limits "tolerance yellow", further "tolerance red"; with no measured value the grade is "".
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace STEPNCLib.StandIn
{
    internal static class Callouts
    {
        public static readonly string[] Steps = { "MACHINING_WORKINGSTEP", "WORKPIECE_PROBING" };

        public static List<int> Ids(string s)
        {
            return (s ?? "").Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries).Select(t => int.Parse(t, CultureInfo.InvariantCulture)).ToList();
        }

        public static string Join(IEnumerable<int> ids) { return string.Join(" ", ids.Select(i => i.ToString(CultureInfo.InvariantCulture))); }

        public static double[] Vector(Entity e, string name, int n) { return Entity.ParseNumbers(e == null ? "" : e.Get(name), n); }

        public static string Vector(params double[] v) { return Entity.FormatNumbers(v); }

        public static IEnumerable<Entity> All(string type) { return Store.Design == null ? Enumerable.Empty<Entity>() : Store.Design.OfType(type); }

        public static Entity Of(int id, params string[] types)
        {
            var e = Store.Get(id);
            return e != null && types.Contains(e.Type) ? e : null;
        }

        public static bool IsFace(int id) { return Of(id, "ADVANCED_FACE") != null; }

        /// <summary>The workingsteps below the executable (itself if it is one), in plan order.</summary>
        public static IEnumerable<Entity> StepsOf(int id)
        {
            var e = Store.Get(id);
            if (e == null) yield break;
            if (Steps.Contains(e.Type)) { yield return e; yield break; }
            if (e.Type != "PROJECT" && !Structure.Containers.Contains(e.Type)) yield break;
            foreach (var c in e.Children.ToList())
                foreach (var s in StepsOf(c)) yield return s;
        }

        public static IEnumerable<Entity> AllSteps() { return Store.Design == null ? Enumerable.Empty<Entity>() : StepsOf(Store.Design.Project); }

        public static Entity FeatureOfStep(Entity ws) { return ws == null ? null : Of(ws.GetInt("feature"), Features.Type); }

        /// <summary>The faces of a tolerance, datum, feature, workingstep or a face itself.</summary>
        public static List<int> Faces(int id)
        {
            var e = Store.Get(id);
            if (e == null) return new List<int>();
            if (e.Type == "ADVANCED_FACE") return new List<int> { id };
            if (Steps.Contains(e.Type))
            {
                var f = FeatureOfStep(e);
                return f != null ? Faces(f.Id) : Ids(e.Get("faces")).Where(IsFace).ToList();
            }
            return e.Children.Where(IsFace).ToList();
        }

        /// <summary>The entity whose face list AddFaceToCallout* change: the callout, or a workingstep's feature.</summary>
        public static Entity Holder(int id)
        {
            var e = Store.Get(id);
            if (e == null) throw new ArgumentException("no callout #" + id);
            if (Steps.Contains(e.Type)) return FeatureOfStep(e) ?? e;
            if (e.Type == "TOLERANCE" || e.Type == "DATUM") return e;
            throw new ArgumentException("#" + id + " takes no faces");
        }

        public static void AddFace(Entity holder, int face)
        {
            if (!IsFace(face)) throw new ArgumentException("#" + face + " is no face");
            if (Steps.Contains(holder.Type))
            {
                var ids = Ids(holder.Get("faces"));
                if (!ids.Contains(face)) holder.Set("faces", Join(ids.Concat(new[] { face })));
            }
            else if (!holder.Children.Contains(face)) holder.Children.Add(face);
            Store.Touch();
        }

        public static void RemoveFace(Entity holder, int face)
        {
            if (Steps.Contains(holder.Type)) holder.Set("faces", Join(Ids(holder.Get("faces")).Where(f => f != face)));
            else holder.Children.Remove(face);
            if (holder.Has("target")) holder.Set("target", Join(Ids(holder.Get("target")).Where(f => f != face)));
            Store.Touch();
        }

        public static int WorkpieceOf(Entity callout)
        {
            if (callout == null) return 0;
            if (callout.GetInt("workpiece") != 0) return callout.GetInt("workpiece");
            var wp = Faces(callout.Id).Select(Workpieces.WorkpieceOfFace).FirstOrDefault(w => w != null);
            return wp == null ? 0 : wp.Id;
        }

        public static IEnumerable<Entity> TolerancesOnFaces(IEnumerable<int> faces)
        {
            var set = new HashSet<int>(faces);
            return All("TOLERANCE").Where(t => t.Children.Any(set.Contains));
        }

        public static int Next(IEnumerable<int> list, int index)
        {
            var l = list.ToList();
            return index >= 0 && index < l.Count ? l[index] : 0;
        }

        // Grades --------------------------------------------------------------------------------

        /// <summary>The limits of the value: value+lower .. value+upper, or 0 .. value.</summary>
        public static void Limits(Entity tol, out double lo, out double hi)
        {
            double v = tol.GetDouble("value");
            if (tol.Has("upper") || tol.Has("lower"))
            {
                lo = v + Math.Min(tol.GetDouble("lower"), tol.GetDouble("upper"));
                hi = v + Math.Max(tol.GetDouble("lower"), tol.GetDouble("upper"));
            }
            else { lo = Math.Min(0, v); hi = Math.Max(0, v); }
        }

        public static string Grade(double measured, double lo, double hi)
        {
            double eps = 1e-9 * Math.Max(1, Math.Abs(measured));
            double off = measured < lo ? lo - measured : measured > hi ? measured - hi : 0;
            if (off <= eps) return "tolerance green";
            return off < hi - lo ? "tolerance yellow" : "tolerance red";
        }

        public static string Grade(Entity tol)
        {
            if (tol == null || !tol.Has("measured")) return "";
            double lo, hi;
            Limits(tol, out lo, out hi);
            return Grade(tol.GetDouble("measured"), lo, hi);
        }

        private static readonly string[] Order = { "tolerance red", "tolerance yellow", "tolerance green", "tolerance unknown" };

        /// <summary>The worst grade of the face's tolerances, else "datum x" for a datum face, else "none".</summary>
        public static string FaceStatus(int face)
        {
            var grades = All("TOLERANCE").Where(t => t.Children.Contains(face)).Select(t => Grade(t) == "" ? "tolerance unknown" : Grade(t)).ToList();
            if (grades.Count > 0) return Order.First(grades.Contains);
            var datum = All("DATUM").FirstOrDefault(d => d.Children.Contains(face));
            return datum == null ? "none" : "datum " + datum.Get("label").ToLowerInvariant();
        }
    }

    public partial class ToleranceClass
    {
        private static readonly Dictionary<string, string> Modifiers = new Dictionary<string, string>
        {
            { "M", "Maximum material condition" }, { "L", "Least material condition" }, { "S", "Regardless of feature size" }
        };

        private static Entity Tol(int id) { return Callouts.Of(id, "TOLERANCE"); }
        private static Entity Datum(int id) { return Callouts.Of(id, "DATUM"); }

        private static string Units()
        {
            var p = Structure.Project;
            return p == null ? "" : p.Get("units");
        }

        /// <summary>A new tolerance of the type on the face, or 0 when the id is no face.</summary>
        private static Entity NewTolerance(string type, int face, double value)
        {
            if (!Callouts.IsFace(face)) return null;
            var t = Store.Design.Add("TOLERANCE");
            t.Set("type", type);
            t.Set("value", value);
            t.Set("unit", type == "angular_size" ? "degree" : Units());
            t.Children.Add(face);
            return t;
        }

        private static int Geometric(string type, int face, double value, string datums)
        {
            var t = NewTolerance(type, face, value);
            if (t == null) return 0;
            var refs = (datums ?? "").Split(new[] { ' ', ',', '|', '\t' }, StringSplitOptions.RemoveEmptyEntries);
            if (refs.Length > 0) t.Set("datums", string.Join(" ", refs));
            return t.Id;
        }

        private static int Size(string type, int face, double value, double plus, double minus)
        {
            var t = NewTolerance(type, face, value);
            if (t == null) return 0;
            t.Set("upper", plus);
            t.Set("lower", minus);
            return t.Id;
        }

        private static int Distance(string type, int origin, int target, double value, double plus, double minus)
        {
            if (!Callouts.IsFace(target)) return 0;
            int id = Size(type, origin, value, plus, minus);
            if (id == 0) return 0;
            Store.Get(id).Children.Add(target);
            Store.Get(id).Set("target", target);
            return id;
        }

        public int AddToleranceAngularity(int fea_id, double value, string datums) { return Geometric("angularity_tolerance", fea_id, value, datums); }
        public int AddToleranceConcentricity(int fea_id, double value, string datums) { return Geometric("concentricity_tolerance", fea_id, value, datums); }
        public int AddToleranceCylindricity(int fea_id, double value) { return Geometric("cylindricity_tolerance", fea_id, value, ""); }
        public int AddToleranceFlatness(int fea_id, double value) { return Geometric("flatness_tolerance", fea_id, value, ""); }
        public int AddToleranceLineProfile(int fea_id, double value, string datums) { return Geometric("line_profile_tolerance", fea_id, value, datums); }
        public int AddToleranceParallelism(int fea_id, double value, string datums) { return Geometric("parallelism_tolerance", fea_id, value, datums); }
        public int AddTolerancePerpendicularity(int fea_id, double value, string datums) { return Geometric("perpendicularity_tolerance", fea_id, value, datums); }
        public int AddTolerancePosition(int fea_id, double value, string datums) { return Geometric("position_tolerance", fea_id, value, datums); }
        public int AddToleranceRoundness(int fea_id, double value) { return Geometric("roundness_tolerance", fea_id, value, ""); }
        public int AddToleranceStraightness(int fea_id, double value) { return Geometric("straightness_tolerance", fea_id, value, ""); }
        public int AddToleranceSurfaceProfile(int fea_id, double value, string datums) { return Geometric("surface_profile_tolerance", fea_id, value, datums); }
        public int AddToleranceSymmetry(int fea_id, double value, string datums) { return Geometric("symmetry_tolerance", fea_id, value, datums); }
        public int AddToleranceSizeDiameter(int fea_id, double value, double plus, double minus) { return Size("diameter_size", fea_id, value, plus, minus); }
        public int AddToleranceSizeRadial(int fea_id, double value, double plus, double minus) { return Size("radial_size", fea_id, value, plus, minus); }
        public int AddToleranceSizeAngular(int fea_id, double value, double plus, double minus) { return Size("angular_size", fea_id, value, plus, minus); }
        public int AddToleranceSizeHeight(int fea_id, double value, double plus, double minus) { return Size("height_size", fea_id, value, plus, minus); }
        public int AddToleranceSizeLength(int fea_id, double value, double plus, double minus) { return Size("length_size", fea_id, value, plus, minus); }
        public int AddToleranceSizeWidth(int fea_id, double value, double plus, double minus) { return Size("width_size", fea_id, value, plus, minus); }
        public int AddToleranceSizeThickness(int fea_id, double value, double plus, double minus) { return Size("thickness_size", fea_id, value, plus, minus); }
        public int AddToleranceSizeCurved(int fea_id, double value, double plus, double minus) { return Size("curved_size", fea_id, value, plus, minus); }
        public int AddToleranceDistanceLinear(int fea1_id, int fea2_id, double value, double plus, double minus) { return Distance("linear_distance", fea1_id, fea2_id, value, plus, minus); }
        public int AddToleranceDistanceCurved(int fea1_id, int fea2_id, double value, double plus, double minus) { return Distance("curved_distance", fea1_id, fea2_id, value, plus, minus); }

        public int AddSurfaceTextureParameter(int face_id, string parameter_name, double value, string measuring_method)
        {
            var t = NewTolerance("SURFACE_TEXTURE_PARAMETER", face_id, value);
            if (t == null) return 0;
            t.Set("parameter", parameter_name);
            t.Set("method", measuring_method);
            t.Set("unit", Units() == "mm" ? "micrometre" : Units() == "inch" ? "microinch" : "");
            return t.Id;
        }
        public string GetSurfaceTextureParameterName(int face_id) { var t = Tol(face_id); return t == null ? "" : t.Get("parameter"); }
        public string GetSurfaceTextureParameterValueUnit(int face_id) { var t = Tol(face_id); return t == null ? "" : t.Get("unit"); }
        public string GetSurfaceTextureParameterMeasuringMethod(int face_id) { var t = Tol(face_id); return t == null ? "" : t.Get("method"); }

        // Faces of callouts ---------------------------------------------------------------------

        public void AddFaceToCalloutAdd(int id, int face_id) { Callouts.AddFace(Callouts.Holder(id), face_id); }
        public void AddFaceToCalloutAddOrigin(int loc_id, int face_id) { Callouts.AddFace(Callouts.Holder(loc_id), face_id); }
        public void AddFaceToCalloutAddTarget(int loc_id, int face_id)
        {
            var t = Callouts.Holder(loc_id);
            Callouts.AddFace(t, face_id);
            var targets = Callouts.Ids(t.Get("target"));
            if (!targets.Contains(face_id)) t.Set("target", Callouts.Join(targets.Concat(new[] { face_id })));
        }
        public void AddFaceToCalloutRemove(int id, int face_id) { Callouts.RemoveFace(Callouts.Holder(id), face_id); }
        public void AddFaceToCalloutRemoveAll(int id)
        {
            var h = Callouts.Holder(id);
            foreach (var f in Callouts.Faces(h.Id)) Callouts.RemoveFace(h, f);
            Store.Touch();
        }
        /// <summary>
        /// Adds to each workingstep below the executable the faces of its workpiece (its own to-be
        /// workpiece, else that of the plan above it, else the project's) whose plane passes within the
        /// threshold of one of its toolpath points inside the shape's box grown by the threshold.
        /// Below 0 the threshold is the workingstep's tool diameter, else 1.
        /// </summary>
        public void AddFacesWithinThresholdToWorkingstep(int ws_id, double fudge_factor)
        {
            foreach (var ws in Callouts.StepsOf(ws_id).ToList())
            {
                var tool = Tooling.Of(ws.Id);
                double limit = fudge_factor >= 0 ? fudge_factor : tool != null && tool.GetDouble("diameter") > 0 ? tool.GetDouble("diameter") : 1;
                var e = ws;
                while (e != null && e.GetInt("tobe") == 0) e = Store.Design.ParentOf(e.Id);
                var wp = Workpieces.Get(e != null ? e.GetInt("tobe") : Workpieces.OfMain("tobe"));
                if (wp == null) continue;
                var toPart = Workpieces.Placement(wp).Inverse();
                var points = Toolpaths.Of(ws.Id).SelectMany(Toolpaths.Points).Select(q => toPart.Point(new Vec(q[0], q[1], q[2]))).ToList();
                foreach (var shape in wp.Children.Select(Store.Get).Where(s => s != null && s.Has("box")))
                {
                    var box = shape.GetNumbers("box", 6);
                    var near = points.Where(q => q.X >= box[0] - limit && q.Y >= box[1] - limit && q.Z >= box[2] - limit
                        && q.X <= box[3] + limit && q.Y <= box[4] + limit && q.Z <= box[5] + limit).ToList();
                    foreach (var face in shape.Children.Select(Store.Get).Where(f => f != null && f.Has("plane")))
                    {
                        Vec point, normal;
                        Workpieces.LocalPlane(face, out point, out normal);
                        if (near.Any(q => Math.Abs((q - point).Dot(normal)) <= limit))
                            Callouts.AddFace(Callouts.Holder(ws.Id), face.Id);
                    }
                }
            }
        }

        public int GetToleranceFaceCount(int tol_id) { return Tol(tol_id) == null ? 0 : Callouts.Faces(tol_id).Count; }
        public int GetToleranceFaceNext(int tol_id, int index) { return Tol(tol_id) == null ? 0 : Callouts.Next(Callouts.Faces(tol_id), index); }
        public int GetDatumFaceCount(int dat_id) { return Datum(dat_id) == null ? 0 : Callouts.Faces(dat_id).Count; }
        public int GetDatumFaceNext(int dat_id, int index) { return Datum(dat_id) == null ? 0 : Callouts.Next(Callouts.Faces(dat_id), index); }

        // Tolerances ----------------------------------------------------------------------------

        public int ToleranceOn() { return Callouts.All("TOLERANCE").Any() || Callouts.All("DATUM").Any() ? 1 : 0; }
        public int GetToleranceAllCount() { return Callouts.All("TOLERANCE").Count(); }
        public int GetToleranceAllNext(int index) { return Callouts.Next(Callouts.All("TOLERANCE").Select(t => t.Id), index); }
        public string GetToleranceType(int tol_id) { var t = Tol(tol_id); return t == null ? "" : t.Get("type"); }
        public string GetToleranceUnit(int tol_id) { var t = Tol(tol_id); return t == null ? "" : t.Get("unit"); }

        public double GetToleranceMeasuredValue(int tol_id, out int nominal_set, out int current_set, out double nominal_value)
        {
            var t = Tol(tol_id);
            nominal_set = t != null && t.Has("value") ? 1 : 0;
            current_set = t != null && t.Has("measured") ? 1 : 0;
            nominal_value = t == null ? 0 : t.GetDouble("value");
            return t == null ? 0 : t.GetDouble("measured");
        }

        public void PutToleranceMeasuredValue(int tol_id, double current_value)
        {
            var t = Tol(tol_id);
            if (t == null) return;
            t.Set("measured", current_value);
            Store.Touch();
        }

        public void ResetTolerance()
        {
            foreach (var t in Callouts.All("TOLERANCE").Where(t => t.Has("measured"))) { t.Set("measured", null); Store.Touch(); }
        }

        public int GetTolerancePlusMinus(int tol_id, out double lower, out double upper)
        {
            var t = Tol(tol_id);
            lower = t == null ? 0 : t.GetDouble("lower");
            upper = t == null ? 0 : t.GetDouble("upper");
            return t != null && (t.Has("lower") || t.Has("upper")) ? 1 : 0;
        }

        public string GetToleranceGrade(int tol_id) { return Callouts.Grade(Tol(tol_id)); }

        private static string[] DatumRefs(int tol_id)
        {
            var t = Tol(tol_id);
            return (t == null ? "" : t.Get("datums")).Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
        }
        public int GetToleranceDatumCount(int tol_id) { return DatumRefs(tol_id).Length; }
        public string GetToleranceDatumNextLabel(int tol_id, int index)
        {
            var refs = DatumRefs(tol_id);
            if (index < 0 || index >= refs.Length) return "";
            int p = refs[index].IndexOf('(');
            return p < 0 ? refs[index] : refs[index].Substring(0, p);
        }
        public string GetToleranceDatumNextModifier(int tol_id, int index)
        {
            var refs = DatumRefs(tol_id);
            if (index < 0 || index >= refs.Length) return "";
            int p = refs[index].IndexOf('(');
            string m;
            return p >= 0 && Modifiers.TryGetValue(refs[index].Substring(p + 1).TrimEnd(')'), out m) ? m : "";
        }

        public void DeleteTolerance(int tol_id)
        {
            var t = Tol(tol_id);
            if (t == null) return;
            t.Children.Clear();
            Store.Design.Remove(tol_id);
        }

        public int GetWorkpieceOfTolerance(int tol_id) { return Callouts.WorkpieceOf(Tol(tol_id)); }
        public int GetWorkpieceToleranceCount(int wp_id) { return WorkpieceTolerances(wp_id).Count; }
        public int GetWorkpieceToleranceNext(int wp_id, int index) { return Callouts.Next(WorkpieceTolerances(wp_id), index); }
        private static List<int> WorkpieceTolerances(int wp_id)
        {
            return wp_id == 0 ? new List<int>() : Callouts.All("TOLERANCE").Where(t => Callouts.WorkpieceOf(t) == wp_id).Select(t => t.Id).ToList();
        }

        private static List<int> StepTolerances(int exe_id)
        {
            return Callouts.TolerancesOnFaces(Callouts.StepsOf(exe_id).SelectMany(s => Callouts.Faces(s.Id))).Select(t => t.Id).ToList();
        }
        public int GetWorkingstepToleranceCount(int ws_id) { return StepTolerances(ws_id).Count; }
        public int GetWorkingstepToleranceNext(int ws_id, int index) { return Callouts.Next(StepTolerances(ws_id), index); }
        public int GetWorkplanToleranceCount(int wp_id) { return StepTolerances(wp_id).Count; }
        public int GetWorkplanToleranceNext(int wp_id, int index) { return Callouts.Next(StepTolerances(wp_id), index); }

        // Datums --------------------------------------------------------------------------------

        private static int NewDatum(string label, int face, string modifier)
        {
            if (!Callouts.IsFace(face) || string.IsNullOrEmpty(label) || Callouts.All("DATUM").Any(d => d.Get("label") == label)) return 0;
            var d = Store.Design.Add("DATUM");
            d.Set("label", label);
            d.Set("modifier", modifier);
            d.Children.Add(face);
            return d.Id;
        }
        public int AddDatum(string label, int face_id) { return NewDatum(label, face_id, null); }
        public int AddDatumMax(string label, int face_id) { return NewDatum(label, face_id, Modifiers["M"]); }
        public int AddDatumLeast(string label, int face_id) { return NewDatum(label, face_id, Modifiers["L"]); }

        public int GetDatumUsingLabel(string label, out string modifier)
        {
            var d = Callouts.All("DATUM").FirstOrDefault(e => e.Get("label") == label);
            modifier = d == null ? "" : d.Get("modifier");
            return d == null ? 0 : d.Id;
        }
        public string GetDatumLabel(int dat_id) { var d = Datum(dat_id); return d == null ? "" : d.Get("label"); }
        public string GetDatumModifier(int dat_id) { var d = Datum(dat_id); return d == null ? "" : d.Get("modifier"); }
        public string GetDatumType(int dat_id)
        {
            var d = Datum(dat_id);
            if (d == null) return "";
            return d.Children.Any(c => Store.Design.Is(c, "DATUM_TARGET")) ? "DATUM_DEFINED_BY_TARGETS" : "DATUM_DEFINED_BY_FEATURE";
        }

        public void DeleteDatum(int dat_id)
        {
            var d = Datum(dat_id);
            if (d == null) return;
            d.Children.RemoveAll(c => !Store.Design.Is(c, "DATUM_TARGET"));
            Store.Design.Remove(dat_id);
        }

        public int GetWorkpieceOfDatum(int dat_id) { return Callouts.WorkpieceOf(Datum(dat_id)); }
        public int GetWorkpieceDatumCount(int wp_id) { return WorkpieceDatums(wp_id).Count; }
        public int GetWorkpieceDatumNext(int wp_id, int index) { return Callouts.Next(WorkpieceDatums(wp_id), index); }
        private static List<int> WorkpieceDatums(int wp_id)
        {
            return wp_id == 0 ? new List<int>() : Callouts.All("DATUM").Where(d => Callouts.WorkpieceOf(d) == wp_id).Select(d => d.Id).ToList();
        }

        private static List<int> Targets(int dat_id)
        {
            var d = Datum(dat_id);
            return d == null ? new List<int>() : d.Children.Where(c => Store.Design.Is(c, "DATUM_TARGET")).ToList();
        }
        public int GetDatumTargetCount(int dat_id) { return Targets(dat_id).Count; }
        public int GetDatumTargetNext(int dat_id, int index) { return Callouts.Next(Targets(dat_id), index); }
        public string GetDatumTargetType(int target_id) { var t = Callouts.Of(target_id, "DATUM_TARGET"); return t == null ? "" : t.Get("kind"); }

        private static Entity Target(int id, string kind, out double x, out double y, out double z, out double i, out double j, out double k)
        {
            var t = Callouts.Of(id, "DATUM_TARGET");
            if (t != null && t.Get("kind") != kind) t = null;
            var p = Callouts.Vector(t, "location", 3);
            var a = Callouts.Vector(t, "axis", 3);
            x = p[0]; y = p[1]; z = p[2]; i = a[0]; j = a[1]; k = a[2];
            return t;
        }
        public int GetDatumTargetPoint(int target_id, out double x, out double y, out double z)
        {
            double i, j, k;
            return Target(target_id, "TARGET_POINT", out x, out y, out z, out i, out j, out k) == null ? 0 : 1;
        }
        public int GetDatumTargetStraightLine(int target_id, out double length, out double x, out double y, out double z, out double i, out double j, out double k)
        {
            var t = Target(target_id, "TARGET_STRAIGHT_LINE", out x, out y, out z, out i, out j, out k);
            length = t == null ? 0 : t.GetDouble("length");
            return t == null ? 0 : 1;
        }
        public int GetDatumTargetCircle(int target_id, out double diameter, out double x, out double y, out double z, out double i, out double j, out double k)
        {
            var t = Target(target_id, "TARGET_CIRCLE", out x, out y, out z, out i, out j, out k);
            diameter = t == null ? 0 : t.GetDouble("diameter");
            return t == null ? 0 : 1;
        }
        public int GetDatumTargetRectangle(int target_id, out double length, out double width, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c)
        {
            var t = Target(target_id, "TARGET_RECTANGLE", out x, out y, out z, out i, out j, out k);
            var r = Callouts.Vector(t, "ref_direction", 3);
            a = r[0]; b = r[1]; c = r[2];
            length = t == null ? 0 : t.GetDouble("length");
            width = t == null ? 0 : t.GetDouble("width");
            return t == null ? 0 : 1;
        }

        // Geometric sets ------------------------------------------------------------------------

        private static List<int> Sets(int wp_id) { return Callouts.All("GEOMETRIC_SET").Where(g => wp_id != 0 && g.GetInt("workpiece") == wp_id).Select(g => g.Id).ToList(); }
        private static List<int> SetPoints(int set_id)
        {
            var g = Callouts.Of(set_id, "GEOMETRIC_SET");
            return g == null ? new List<int>() : g.Children.Where(c => Store.Design.Is(c, "POINT")).ToList();
        }
        public int GetWorkpieceGeometricSetCount(int wp_id) { return Sets(wp_id).Count; }
        public int GetWorkpieceGeometricSetNext(int wp_id, int index) { return Callouts.Next(Sets(wp_id), index); }
        public int GetWorkpieceGeometricSetPointCount(int set_id) { return SetPoints(set_id).Count; }
        public string GetWorkpieceGeometricSetPointNext(int set_id, int index, out double x, out double y, out double z)
        {
            var p = Store.Get(Callouts.Next(SetPoints(set_id), index));
            var v = Callouts.Vector(p, "location", 3);
            x = v[0]; y = v[1]; z = v[2];
            return p == null ? "" : p.Get("name");
        }

        // Face status ---------------------------------------------------------------------------

        private static List<int> StatusFaces()
        {
            return Callouts.All("TOLERANCE").Concat(Callouts.All("DATUM")).SelectMany(e => Callouts.Faces(e.Id)).Distinct().ToList();
        }
        public int GetFaceStatusCount() { return StatusFaces().Count; }
        public string GetFaceStatusNext(int index, out int face_id)
        {
            face_id = Callouts.Next(StatusFaces(), index);
            return face_id == 0 ? "" : Callouts.FaceStatus(face_id);
        }
        public string GetFaceStatusTolerance(int face_id, int tol_id)
        {
            var t = Tol(tol_id);
            if (t == null || !t.Children.Contains(face_id)) return "none";
            var g = Callouts.Grade(t);
            return g == "" ? "tolerance unknown" : g;
        }
        public string GetFaceStatusTool(int face_id, int tool_id) { return Callouts.FaceStatus(face_id); }
        /// <summary>"plane" for a face on a plane; the surface of any other face is not held ("").</summary>
        public string GetFaceMeasureGeometryType(int face_id) { var f = Callouts.Of(face_id, "ADVANCED_FACE"); return f != null && f.Has("plane") ? "plane" : ""; }
    }
}
