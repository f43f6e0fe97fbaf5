// Stand-in for the machining library: manufacturing features, the workplan and workingstep feature
// lists and the relations between features, tolerances, faces, tools and workingsteps. Part of the
// stand-in classes of stubs/STEPNCLib; see Store.cs for the store and Tolerances.cs for callouts.
//
// Features come only with opened data (nothing here creates them). A feature is a
// MANUFACTURING_FEATURE entity; its Children are its faces (ADVANCED_FACE ids). A workingstep's
// value "feature" names its process feature, its value "final" the ids of its final features
// (space separated). Feature values:
//     "kind"      what GetFeatureType reports, the ISO 14649 entity name in upper case:
//                 CLOSED_POCKET, OPEN_POCKET, PLANAR_FACE, ROUND_HOLE, SLOT, STEP,
//                 GENERAL_OUTSIDE_PROFILE, ...
//     "name", "depth", "origin" "x y z", "axis" "i j k", "ref_direction" "a b c"
//     "profile"   rectangular | circular | general | linear (pockets, outside profiles),
//                 square_u | rounded_u (slots); "open" = "1" for an open outside profile
//     "length", "width", "radius" (corner radius), "diameter", "sweep_angle"
//     "bottom"    pockets: flat | radiused | through; holes: through | flat | flat with radius |
//                 conical | spherical; "bottom_radius", "bottom_center" "x y z", "tip_angle",
//                 "taper_angle" (holes)
//     slots: "start_end", "end_end" name SLOT_END entities ("type" e.g. FLAT_SLOT_END_TYPE,
//            "first_radius", "second_radius"); the U profile: "width", "first_radius",
//            "first_angle", "second_radius", "second_angle"
//     steps: "profile_angle", "profile_radius", "tilt_angle"
//     general patterns: "locations" "x y z;x y z;..." (the base feature locations)
// A feature holds its own profile and bottom, so the profile, bottom and hole ids it gives out are
// its own id.
using System.Collections.Generic;
using System.Linq;

namespace STEPNCLib.StandIn
{
    internal static class Features
    {
        public const string Type = "MANUFACTURING_FEATURE";

        /// <summary>The feature, or the process feature of a workingstep.</summary>
        public static Entity Of(int id)
        {
            var e = Store.Get(id);
            if (e == null) return null;
            return e.Type == Type ? e : Callouts.Steps.Contains(e.Type) ? Callouts.FeatureOfStep(e) : null;
        }

        public static bool IsPocket(Entity f, bool open) { return f != null && f.Get("kind").EndsWith(open ? "OPEN_POCKET" : "CLOSED_POCKET"); }

        public static bool IsProfile(Entity f, bool open) { return f != null && f.Get("kind") == "GENERAL_OUTSIDE_PROFILE" && (f.Get("open") == "1") == open; }

        /// <summary>Fills the id, depth and origin outputs and answers 1 when the test holds, else 0 with zeros.</summary>
        public static int Get(Entity f, bool ok, out int id, out double depth, out double x, out double y, out double z)
        {
            if (!ok) f = null;
            var o = Callouts.Vector(f, "origin", 3);
            id = f == null ? 0 : f.Id;
            depth = f == null ? 0 : f.GetDouble("depth");
            x = o[0]; y = o[1]; z = o[2];
            return f == null ? 0 : 1;
        }

        public static double D(Entity f, bool ok, string name) { return ok && f != null ? f.GetDouble(name) : 0; }

        public static List<int> Final(Entity ws) { return Callouts.Ids(ws.Get("final")).Where(i => Store.Design.Is(i, Type)).ToList(); }
    }

    public partial class FinderClass
    {
        public string GetFeatureType(int feature_id) { var f = Features.Of(feature_id); return f == null ? "" : f.Get("kind"); }
        public string GetFeatureName(int ws_or_fe_id) { var f = Features.Of(ws_or_fe_id); return f == null ? "" : f.Get("name"); }
        public double GetFeatureDepth(int ws_id) { var f = Features.Of(ws_id); return f == null ? 0 : f.GetDouble("depth"); }
        /// <summary>The workingstep's feature; for a probing step with none, the face it probes.</summary>
        public int GetFeatureID(int ws_id)
        {
            var f = Features.Of(ws_id);
            if (f != null) return f.Id;
            return Structure.Is(ws_id, "WORKPIECE_PROBING") ? Callouts.Next(Callouts.Faces(ws_id), 0) : 0;
        }
        public void GetFeatureAxisOrigin(int feature_id, out double x, out double y, out double z)
        {
            var v = Callouts.Vector(Features.Of(feature_id), "origin", 3);
            x = v[0]; y = v[1]; z = v[2];
        }
        public void GetFeatureAxisDirection(int ws_id, out double i, out double j, out double k)
        {
            var v = Callouts.Vector(Features.Of(ws_id), "axis", 3);
            i = v[0]; j = v[1]; k = v[2];
        }
        public void GetFeatureAxisRefDirection(int ws_id, out double a, out double b, out double c)
        {
            var v = Callouts.Vector(Features.Of(ws_id), "ref_direction", 3);
            a = v[0]; b = v[1]; c = v[2];
        }
        public int GetFeatureFaceCount(int ws_id) { return Callouts.Faces(ws_id).Count; }
        public int GetFeatureFaceNext(int wp_id, int index) { return Callouts.Next(Callouts.Faces(wp_id), index); }

        // Feature lists -------------------------------------------------------------------------

        public int GetWorkingstepProcessFeature(int ws_id) { var f = Callouts.FeatureOfStep(Store.Get(ws_id)); return f == null ? 0 : f.Id; }
        public int GetWorkingstepFinalFeatureCount(int ws_id) { return Structure.Is(ws_id, Callouts.Steps) ? Features.Final(Store.Get(ws_id)).Count : 0; }
        public int GetWorkingstepFinalFeatureNext(int ws_id, int index) { return Structure.Is(ws_id, Callouts.Steps) ? Callouts.Next(Features.Final(Store.Get(ws_id)), index) : 0; }

        private static List<int> PlanProcess(int wp_id) { return Callouts.StepsOf(wp_id).Select(Callouts.FeatureOfStep).Where(f => f != null).Select(f => f.Id).Distinct().ToList(); }
        private static List<int> PlanFinal(int wp_id) { return Callouts.StepsOf(wp_id).SelectMany(Features.Final).Distinct().ToList(); }
        public int GetWorkplanProcessFeatureCount(int wp_id) { return PlanProcess(wp_id).Count; }
        public int GetWorkplanProcessFeatureNext(int wp_id, int index) { return Callouts.Next(PlanProcess(wp_id), index); }
        public int GetWorkplanFinalFeatureCount(int wp_id) { return PlanFinal(wp_id).Count; }
        public int GetWorkplanFinalFeatureNext(int wp_id, int index) { return Callouts.Next(PlanFinal(wp_id), index); }

        // Feature kinds: each answers 0 for a feature of another kind -----------------------------

        public int GetFeaturePocketClosedRectangular(int feature_id, out int profile_id, out double depth, out double length, out double width, out double orthogonal_radius, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = Features.IsPocket(f, false) && f.Get("profile") == "rectangular";
            length = Features.D(f, ok, "length"); width = Features.D(f, ok, "width"); orthogonal_radius = Features.D(f, ok, "radius");
            return Features.Get(f, ok, out profile_id, out depth, out x, out y, out z);
        }
        public int GetFeaturePocketClosedCircular(int feature_id, out int profile_id, out double depth, out double diameter, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = Features.IsPocket(f, false) && f.Get("profile") == "circular";
            diameter = Features.D(f, ok, "diameter");
            return Features.Get(f, ok, out profile_id, out depth, out x, out y, out z);
        }
        public int GetFeaturePocketClosedGeneral(int feature_id, out int profile_id, out double depth, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            return Features.Get(f, Features.IsPocket(f, false) && f.Get("profile") == "general", out profile_id, out depth, out x, out y, out z);
        }
        public int GetFeaturePocketOpenRectangular(int feature_id, out int profile_id, out double depth, out double length, out double width, out double orthogonal_radius, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = Features.IsPocket(f, true) && f.Get("profile") == "rectangular";
            length = Features.D(f, ok, "length"); width = Features.D(f, ok, "width"); orthogonal_radius = Features.D(f, ok, "radius");
            return Features.Get(f, ok, out profile_id, out depth, out x, out y, out z);
        }
        public int GetFeaturePocketOpenCircular(int feature_id, out int path_id, out double depth, out double radius, out double sweep_angle, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = Features.IsPocket(f, true) && f.Get("profile") == "circular";
            radius = Features.D(f, ok, "diameter") / 2; sweep_angle = Features.D(f, ok, "sweep_angle");
            return Features.Get(f, ok, out path_id, out depth, out x, out y, out z);
        }
        public int GetFeaturePocketOpenGeneral(int feature_id, out int path_id, out double depth, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            return Features.Get(f, Features.IsPocket(f, true) && f.Get("profile") == "general", out path_id, out depth, out x, out y, out z);
        }

        private static int PocketBottom(int feature_id, string kind, out int bottom_id, out double radius, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = (Features.IsPocket(f, false) || Features.IsPocket(f, true)) && f.Get("bottom") == kind;
            var c = Callouts.Vector(ok ? f : null, "bottom_center", 3);
            x = c[0]; y = c[1]; z = c[2];
            radius = Features.D(f, ok, "bottom_radius");
            bottom_id = ok ? f.Id : 0;
            return ok ? 1 : 0;
        }
        public int GetFeaturePocketBottomFlat(int feature_id, out int bottom_id, out double planar_radius)
        {
            double x, y, z;
            return PocketBottom(feature_id, "flat", out bottom_id, out planar_radius, out x, out y, out z);
        }
        public int GetFeaturePocketBottomRadiused(int feature_id, out int bottom_id, out double radius, out double x, out double y, out double z)
        {
            return PocketBottom(feature_id, "radiused", out bottom_id, out radius, out x, out y, out z);
        }
        public int GetFeaturePocketBottomThrough(int feature_id, out int bottom_id)
        {
            double r, x, y, z;
            return PocketBottom(feature_id, "through", out bottom_id, out r, out x, out y, out z);
        }
        public string GetFeaturePocketBottomType(int pocket_id)
        {
            var f = Features.Of(pocket_id);
            return Features.IsPocket(f, false) || Features.IsPocket(f, true) ? f.Get("bottom") : "";
        }

        public int GetFeatureOutsideProfileClosedRectangular(int feature_id, out int profile_id, out double depth, out double length, out double width, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = Features.IsProfile(f, false) && f.Get("profile") == "rectangular";
            length = Features.D(f, ok, "length"); width = Features.D(f, ok, "width");
            return Features.Get(f, ok, out profile_id, out depth, out x, out y, out z);
        }
        public int GetFeatureOutsideProfileClosedCircular(int feature_id, out int profile_id, out double depth, out double diameter, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = Features.IsProfile(f, false) && f.Get("profile") == "circular";
            diameter = Features.D(f, ok, "diameter");
            return Features.Get(f, ok, out profile_id, out depth, out x, out y, out z);
        }
        public int GetFeatureOutsideProfileClosedGeneral(int feature_id, out int profile_id, out double depth, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            return Features.Get(f, Features.IsProfile(f, false) && f.Get("profile") == "general", out profile_id, out depth, out x, out y, out z);
        }
        public int GetFeatureOutsideProfileOpenGeneral(int feature_id, out int profile_id, out double depth, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            return Features.Get(f, Features.IsProfile(f, true) && f.Get("profile") == "general", out profile_id, out depth, out x, out y, out z);
        }
        public int GetFeatureOutsideProfileOpenLinear(int feature_id, out int profile_id, out double depth, out double length, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = Features.IsProfile(f, true) && f.Get("profile") == "linear";
            length = Features.D(f, ok, "length");
            return Features.Get(f, ok, out profile_id, out depth, out x, out y, out z);
        }
        public int GetFeatureOutsideProfileOpenCircular(int feature_id, out int profile_id, out double depth, out double radius, out double sweep_angle, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = Features.IsProfile(f, true) && f.Get("profile") == "circular";
            radius = Features.D(f, ok, "diameter") / 2; sweep_angle = Features.D(f, ok, "sweep_angle");
            return Features.Get(f, ok, out profile_id, out depth, out x, out y, out z);
        }

        public int GetFeaturePlanarFace(int feature_id, out int profile_id, out double depth, out double length, out double width, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = f != null && f.Get("kind") == "PLANAR_FACE";
            length = Features.D(f, ok, "length"); width = Features.D(f, ok, "width");
            return Features.Get(f, ok, out profile_id, out depth, out x, out y, out z);
        }

        private static Entity Hole(int id) { var f = Features.Of(id); return f != null && f.Get("kind") == "ROUND_HOLE" ? f : null; }
        public int GetFeatureHole(int feature_id, out int hole_id, out double depth, out double diameter, out double x, out double y, out double z)
        {
            var f = Hole(feature_id);
            diameter = Features.D(f, true, "diameter");
            return Features.Get(f, f != null, out hole_id, out depth, out x, out y, out z);
        }
        public double GetFeatureHoleTaperAngle(int hole_id) { return Features.D(Hole(hole_id), true, "taper_angle"); }
        public string GetFeatureHoleBottomType(int hole_id) { var f = Hole(hole_id); return f == null ? "" : f.Get("bottom"); }
        private static Entity HoleBottom(int id, string kind, out int bottom_id)
        {
            var f = Hole(id);
            if (f != null && f.Get("bottom") != kind) f = null;
            bottom_id = f == null ? 0 : f.Id;
            return f;
        }
        public int GetFeatureHoleBottomFlatWithRadius(int feature_id, out int bottom_id, out double corner_radius)
        {
            var f = HoleBottom(feature_id, "flat with radius", out bottom_id);
            corner_radius = Features.D(f, true, "bottom_radius");
            return f == null ? 0 : 1;
        }
        public int GetFeatureHoleBottomSpherical(int feature_id, out int bottom_id, out double radius)
        {
            var f = HoleBottom(feature_id, "spherical", out bottom_id);
            radius = Features.D(f, true, "bottom_radius");
            return f == null ? 0 : 1;
        }
        public int GetFeatureHoleBottomConical(int feature_id, out int bottom_id, out double tip_angle, out double tip_radius)
        {
            var f = HoleBottom(feature_id, "conical", out bottom_id);
            tip_angle = Features.D(f, true, "tip_angle");
            tip_radius = Features.D(f, true, "bottom_radius");
            return f == null ? 0 : 1;
        }

        public int GetFeatureSlot(int feature_id, out int profile_id, out int start_id, out int end_id, out double depth, out double x, out double y, out double z)
        {
            var f = Features.Of(feature_id);
            bool ok = f != null && f.Get("kind") == "SLOT";
            start_id = ok ? f.GetInt("start_end") : 0;
            end_id = ok ? f.GetInt("end_end") : 0;
            return Features.Get(f, ok, out profile_id, out depth, out x, out y, out z);
        }
        public string GetFeatureSlotEnd(int end_id, out double first_radius, out double second_radius)
        {
            var e = Callouts.Of(end_id, "SLOT_END");
            first_radius = Features.D(e, true, "first_radius");
            second_radius = Features.D(e, true, "second_radius");
            return e == null ? "" : e.Get("type");
        }
        public int GetFeatureProfileSquareU(int profile_id, out double width, out double first_radius, out double first_angle, out double second_radius, out double second_angle)
        {
            var f = Features.Of(profile_id);
            bool ok = f != null && f.Get("profile") == "square_u";
            width = Features.D(f, ok, "width");
            first_radius = Features.D(f, ok, "first_radius"); first_angle = Features.D(f, ok, "first_angle");
            second_radius = Features.D(f, ok, "second_radius"); second_angle = Features.D(f, ok, "second_angle");
            return ok ? 1 : 0;
        }
        public int GetFeatureProfileRoundedU(int profile_id, out double width)
        {
            var f = Features.Of(profile_id);
            bool ok = f != null && f.Get("profile") == "rounded_u";
            width = Features.D(f, ok, "width");
            return ok ? 1 : 0;
        }

        public int GetFeatureStep(int fe_id, out int profile_id, out double profile_angle, out double profile_radius, out double tilt_angle, out double depth, out double x, out double y, out double z)
        {
            var f = Features.Of(fe_id);
            bool ok = f != null && f.Get("kind") == "STEP";
            profile_angle = Features.D(f, ok, "profile_angle");
            profile_radius = Features.D(f, ok, "profile_radius");
            tilt_angle = Features.D(f, ok, "tilt_angle");
            return Features.Get(f, ok, out profile_id, out depth, out x, out y, out z);
        }
    }

    public partial class ToleranceClass
    {
        private static List<int> AllFeatures() { return Callouts.All(Features.Type).Select(f => f.Id).ToList(); }
        public int GetFeatureAllCount() { return AllFeatures().Count; }
        public int GetFeatureAllNext(int index) { return Callouts.Next(AllFeatures(), index); }

        private static IEnumerable<Entity> StepsOfFeature(int fea_id) { return Callouts.AllSteps().Where(s => s.GetInt("feature") == fea_id && fea_id != 0); }
        private static List<int> Tools(IEnumerable<Entity> steps) { return steps.Select(s => s.GetInt("tool")).Where(t => t != 0).Distinct().ToList(); }
        private static IEnumerable<Entity> StepsOfTool(int tool_id) { return Callouts.AllSteps().Where(s => s.GetInt("tool") == tool_id && tool_id != 0); }
        private static List<int> ToolFaces(int tool_id) { return StepsOfTool(tool_id).SelectMany(s => Callouts.Faces(s.Id)).Distinct().ToList(); }
        private static List<int> FaceTolerances(IEnumerable<int> faces) { return Callouts.TolerancesOnFaces(faces).Select(t => t.Id).ToList(); }

        private static List<int> FeatureTolerances(int fea_id) { return Features.Of(fea_id) == null ? new List<int>() : FaceTolerances(Callouts.Faces(fea_id)); }
        public int NavigateFeatureToToleranceCount(int fea_id) { return FeatureTolerances(fea_id).Count; }
        public int NavigateFeatureToToleranceNext(int fea_id, int index) { return Callouts.Next(FeatureTolerances(fea_id), index); }
        public int NavigateFeatureToToolCount(int fea_id) { return Tools(StepsOfFeature(fea_id)).Count; }
        public int NavigateFeatureToToolNext(int fea_id, int index) { return Callouts.Next(Tools(StepsOfFeature(fea_id)), index); }
        public int NavigateFeatureToWorkingstepCount(int fea_id) { return StepsOfFeature(fea_id).Count(); }
        public int NavigateFeatureToWorkingstepNext(int fea_id, int index) { return Callouts.Next(StepsOfFeature(fea_id).Select(s => s.Id), index); }

        public int NavigateToolToWorkingstepCount(int tool_id) { return StepsOfTool(tool_id).Count(); }
        public int NavigateToolToWorkingstepNext(int tool_id, int index) { return Callouts.Next(StepsOfTool(tool_id).Select(s => s.Id), index); }
        public int NavigateToolToFaceCount(int tool_id) { return ToolFaces(tool_id).Count; }
        public int NavigateToolToFaceNext(int tool_id, int index) { return Callouts.Next(ToolFaces(tool_id), index); }
        public int NavigateToolToToleranceCount(int tool_id) { return FaceTolerances(ToolFaces(tool_id)).Count; }
        public int NavigateToolToToleranceNext(int tool_id, int index) { return Callouts.Next(FaceTolerances(ToolFaces(tool_id)), index); }

        private static IEnumerable<Entity> StepsOnTolerance(int tol_id)
        {
            var faces = new HashSet<int>(Callouts.Of(tol_id, "TOLERANCE") == null ? new List<int>() : Callouts.Faces(tol_id));
            return Callouts.AllSteps().Where(s => Callouts.Faces(s.Id).Any(faces.Contains));
        }
        public int NavigateToleranceToToolCount(int tol_id) { return Tools(StepsOnTolerance(tol_id)).Count; }
        public int NavigateToleranceToToolNext(int tol_id, int index) { return Callouts.Next(Tools(StepsOnTolerance(tol_id)), index); }
        private static List<int> TolToolSteps(int tol_id, int tool_id) { return StepsOnTolerance(tol_id).Where(s => s.GetInt("tool") == tool_id).Select(s => s.Id).ToList(); }
        public int NavigateToleranceAndToolToWorkingstepCount(int tol_id, int tool_id) { return TolToolSteps(tol_id, tool_id).Count; }
        public int NavigateToleranceAndToolToWorkingstepNext(int tol_id, int tool_id, int index) { return Callouts.Next(TolToolSteps(tol_id, tool_id), index); }
        private static List<int> TolToolFaces(int tol_id, int tool_id)
        {
            var faces = new HashSet<int>(ToolFaces(tool_id));
            return Callouts.Of(tol_id, "TOLERANCE") == null ? new List<int>() : Callouts.Faces(tol_id).Where(faces.Contains).ToList();
        }
        public int GetToleranceAndToolFaceCount(int tol_id, int tool_id) { return TolToolFaces(tol_id, tool_id).Count; }
        public int GetToleranceAndToolFaceNext(int tol_id, int tool_id, int index) { return Callouts.Next(TolToolFaces(tol_id, tool_id), index); }
    }

    public partial class FinderClass
    {
        private static string[] Locations(int id)
        {
            var f = Features.Of(id);
            return (f == null ? "" : f.Get("locations")).Split(new[] { ';' }, System.StringSplitOptions.RemoveEmptyEntries);
        }
        public int GetDrillPointCount(int ws_id) { return Locations(ws_id).Length; }
        public void GetDrillPoint(int ws_id, int index, out double x, out double y, out double z)
        {
            var l = Locations(ws_id);
            var p = Entity.ParseNumbers(index >= 0 && index < l.Length ? l[index] : "", 3);
            x = p[0]; y = p[1]; z = p[2];
        }
    }
}
