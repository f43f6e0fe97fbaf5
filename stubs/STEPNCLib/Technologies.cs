// Stand-in for the machining library: technologies (feeds and speeds), machine parameters,
// materials, operation properties, times and distances, and feed overrides. Part of the stand-in
// classes of stubs/STEPNCLib; see Store.cs.
//
// A TECHNOLOGY entity has "feed" and "speed" (negative speed: clockwise); the entities using it
// (workingsteps, TOOLPATHs) hold its id in "technology". A TECHNOLOGY may hold "optimized_feed".
// A TOOLPATH may hold "override" (a factor of its feed, set by InitializeOverrides) and
// "cross_section" (any value: the toolpath has cross-section data). Feeds are per minute in the
// project's units; times are in seconds (the program shows them as seconds).
// Machine parameters are values of the entity whose id the caller passes as wp_id:
// "machine_feedrate", "machine_spindle_power", "machine_spindle_speed", "machine_spindle_torque",
// "machine_name". A workpiece's material is its value "material".
// A workingstep's operation: value "operation" = its kind (DRILLING, MULTISTEP_DRILLING, TAPPING,
// REAMING, BORING, MILLING, PLANE_*MILLING, SIDE_*MILLING, BOTTOM_AND_SIDE_*MILLING,
// FREEFORM_*MILLING) and values named after the GetOperation* out parameters ("cutting_depth",
// "chuck_required", "bottom_allowance", ...).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace STEPNCLib.StandIn
{
    internal static class Technology
    {
        public static bool ConstChip;

        public static string FeedUnit
        {
            get { var p = Structure.Project; return p == null ? "" : p.Get("units") == "inch" ? "in/min" : "mm/min"; }
        }

        public static string LengthUnit
        {
            get { var p = Structure.Project; return p == null ? "" : p.Get("units") == "inch" ? "in" : "mm"; }
        }

        private static bool IsStep(Entity e) { return e.Type == "MACHINING_WORKINGSTEP" || e.Type == "WORKPIECE_PROBING"; }

        /// <summary>The workingsteps at or below an executable in plan order; for a tool, those using it.</summary>
        public static List<Entity> Workingsteps(int id)
        {
            var list = new List<Entity>();
            var e = Store.Get(id);
            if (e == null) return list;
            if (e.Type == "CUTTING_TOOL") list.AddRange(Store.Design.Entities.Values.Where(w => IsStep(w) && w.GetInt("tool") == id));
            else if (IsStep(e)) list.Add(e);
            else if (Structure.Containers.Contains(e.Type)) foreach (var c in e.Children) list.AddRange(Workingsteps(c));
            return list;
        }

        public static IEnumerable<Entity> Toolpaths(Entity ws)
        {
            return ws.Children.Select(Store.Get).Where(c => c != null && c.Type == "TOOLPATH");
        }

        public static Entity Tech(Entity user)
        {
            var t = Store.Get(user.GetInt("technology"));
            return t != null && t.Type == "TECHNOLOGY" ? t : null;
        }

        /// <summary>The technologies of the workingsteps of an executable or tool, first use first.</summary>
        public static List<int> Of(int id)
        {
            var techs = Store.Get(id) != null && Store.Get(id).Type == "TOOLPATH" ? new[] { Store.Get(id) }
                : Workingsteps(id).SelectMany(ws => new[] { ws }.Concat(Toolpaths(ws)));
            return techs.Select(Tech).Where(t => t != null).Select(t => t.Id).Distinct().ToList();
        }

        public static List<int> ToolsOf(int id)
        {
            return Workingsteps(id).Select(ws => ws.GetInt("tool")).Where(t => Store.Design.Is(t, "CUTTING_TOOL")).Distinct().ToList();
        }

        public static IEnumerable<Entity> Users(int tech_id)
        {
            return Store.Design.Entities.Values.Where(e => e.Type != "TECHNOLOGY" && e.GetInt("technology") == tech_id);
        }

        /// <summary>The feed or speed of a technology, or of the entity itself, or of its technology.</summary>
        public static double Value(int id, string name)
        {
            var e = Store.Get(id);
            if (e == null) return 0;
            if (e.Type == "TECHNOLOGY" || e.Has(name)) return e.GetDouble(name);
            var t = Store.Get(Of(id).FirstOrDefault());
            return t == null ? 0 : t.GetDouble(name);
        }

        private static void Change(Entity tech, string name, double value)
        {
            tech.Set(name, value);
            foreach (var tp in Users(tech.Id).Where(u => u.Type == "TOOLPATH" && u.Has(name))) tp.Set(name, value);
            Store.Touch();
        }

        /// <summary>Sets feed or speed; in constant chip mode the other one changes in proportion.</summary>
        public static void Put(Entity tech, string name, double value)
        {
            var other = name == "feed" ? "speed" : "feed";
            double old = Math.Abs(tech.GetDouble(name));
            if (ConstChip && old != 0) Change(tech, other, tech.GetDouble(other) * Math.Abs(value) / old);
            Change(tech, name, value);
        }

        /// <summary>
        /// Gives the workingsteps (and their toolpaths) that use the technology the new value, on a
        /// new technology when others share it; returns the technology they use now.
        /// </summary>
        public static int PutIn(List<Entity> steps, int tech_id, string name, double value)
        {
            var tech = Store.Get(tech_id);
            if (tech == null || tech.Type != "TECHNOLOGY") return 0;
            var mine = steps.SelectMany(ws => new[] { ws }.Concat(Toolpaths(ws))).Where(u => u.GetInt("technology") == tech_id).ToList();
            if (mine.Count == 0) return tech_id;
            if (Users(tech_id).Except(mine).Any())
            {
                var copy = Store.Design.Add("TECHNOLOGY");
                foreach (var kv in tech.Values) copy.Values[kv.Key] = kv.Value;
                foreach (var u in mine) u.Set("technology", copy.Id);
                tech = copy;
            }
            Put(tech, name, value);
            return tech.Id;
        }

        public static int Compress()
        {
            var d = Store.Design;
            if (d == null) return 0;
            int removed = 0;
            foreach (var t in d.OfType("TECHNOLOGY").ToList())
            {
                var keep = d.OfType("TECHNOLOGY").FirstOrDefault(k => k.Id < t.Id && k.GetDouble("feed") == t.GetDouble("feed") && k.GetDouble("speed") == t.GetDouble("speed"));
                if (keep == null) continue;
                foreach (var u in Users(t.Id).ToList()) u.Set("technology", keep.Id);
                d.Remove(t.Id);
                removed++;
            }
            return removed;
        }

        // Times and distances ----------------------------------------------------------------

        public static double Length(Entity tp)
        {
            var pts = StandIn.Toolpaths.Points(tp);
            double len = 0;
            for (int i = 1; i < pts.Count; i++)
                len += Math.Sqrt(Math.Pow(pts[i][0] - pts[i - 1][0], 2) + Math.Pow(pts[i][1] - pts[i - 1][1], 2) + Math.Pow(pts[i][2] - pts[i - 1][2], 2));
            return len;
        }

        /// <summary>The toolpaths of an executable, a tool or a toolpath, each with its workingstep.</summary>
        private static IEnumerable<KeyValuePair<Entity, Entity>> Paths(int id)
        {
            var e = Store.Get(id);
            if (e != null && e.Type == "TOOLPATH")
                return new[] { new KeyValuePair<Entity, Entity>(Store.Design.ParentOf(id), e) };
            return Workingsteps(id).SelectMany(ws => Toolpaths(ws).Select(tp => new KeyValuePair<Entity, Entity>(ws, tp)));
        }

        public static double Distance(int id) { return Paths(id).Sum(p => Length(p.Value)); }

        public static double Time(int id, bool optimized)
        {
            double secs = 0;
            foreach (var p in Paths(id))
            {
                var tp = p.Value;
                if (tp.Get("rapid") == "1") continue;
                var tech = Tech(tp) ?? (p.Key == null ? null : Tech(p.Key));
                double feed = tp.Has("feed") ? tp.GetDouble("feed") : tech == null ? 0 : tech.GetDouble("feed");
                if (optimized && tp.Has("override")) feed *= tp.GetDouble("override");
                else if (optimized && tech != null && tech.Has("optimized_feed")) feed = tech.GetDouble("optimized_feed");
                if (feed > 0) secs += Length(tp) / feed * 60;
            }
            return secs;
        }

        // Operations --------------------------------------------------------------------------

        /// <summary>The workingstep when its operation is of one of the kinds, else null.</summary>
        public static Entity Operation(int ws_id, Func<string, bool> kind)
        {
            var ws = Store.Get(ws_id);
            return ws != null && IsStep(ws) && ws.Get("operation") != "" && kind(ws.Get("operation")) ? ws : null;
        }

        public static double V(Entity op, string name) { return op == null ? 0 : op.GetDouble(name); }
    }

    public partial class FinderClass
    {
        public int GetTechnologyAllCount() { return Store.Design == null ? 0 : Store.Design.OfType("TECHNOLOGY").Count(); }
        public int GetTechnologyAllNext(int index, out double feed, out double speed)
        {
            var t = Store.Design == null ? null : Store.Design.OfType("TECHNOLOGY").ElementAtOrDefault(index);
            feed = t == null ? 0 : t.GetDouble("feed");
            speed = t == null ? 0 : t.GetDouble("speed");
            return t == null ? 0 : t.Id;
        }
        public int GetWorkingstepTechnologyCount(int ws_id) { return Technology.Of(ws_id).Count; }
        public int GetWorkingstepTechnologyNext(int ws_id, int index) { return Technology.Of(ws_id).ElementAtOrDefault(index); }
        public int GetWorkplanTechnologyCount(int wp_id) { return Technology.Of(wp_id).Count; }
        public int GetWorkplanTechnologyNext(int wp_id, int index) { return Technology.Of(wp_id).ElementAtOrDefault(index); }
        public int GetToolTechnologyCount(int tl_id) { return Technology.Of(tl_id).Count; }
        public int GetToolTechnologyNext(int tl_id, int index) { return Technology.Of(tl_id).ElementAtOrDefault(index); }
        public int GetTechnologyWorkingstepCount(int tech_id) { return TechnologyWorkingsteps(tech_id).Count; }
        public int GetTechnologyWorkingstepNext(int tech_id, int index) { return TechnologyWorkingsteps(tech_id).ElementAtOrDefault(index); }
        private static List<int> TechnologyWorkingsteps(int tech_id)
        {
            if (Store.Design == null) return new List<int>();
            return Technology.Workingsteps(Structure.MainWorkplan).Where(ws => Technology.Of(ws.Id).Contains(tech_id)).Select(ws => ws.Id).ToList();
        }

        public double GetProcessFeed(int ws_id) { return Technology.Value(ws_id, "feed"); }
        public double GetProcessSpeed(int ws_id) { return Technology.Value(ws_id, "speed"); }
        public string GetProcessFeedUnit(int ws_id) { return Technology.FeedUnit; }
        public string GetProcessSpeedUnit(int ws_id) { return Structure.Project == null ? "" : "rpm"; }

        public double GetExecutableBaseTime(int exe_id) { return Store.Design == null ? 0 : Technology.Time(exe_id, false); }
        public double GetExecutableOptimizedTime(int exe_id) { return Store.Design == null ? 0 : Technology.Time(exe_id, true); }
        public double GetExecutableDistance(int exe_id) { return Store.Design == null ? 0 : Technology.Distance(exe_id); }
        public string GetExecutableTimeUnit(int exe_id) { return "sec"; }
        public string GetExecutableDistanceUnit(int exe_id) { return Technology.LengthUnit; }

        public double GetMachineParametersFeedrate(int wp_id) { return MachineValue(wp_id, "machine_feedrate"); }
        public double GetMachineParametersSpindlePower(int wp_id) { return MachineValue(wp_id, "machine_spindle_power"); }
        public double GetMachineParametersSpindleSpeed(int wp_id) { return MachineValue(wp_id, "machine_spindle_speed"); }
        public double GetMachineParametersSpindleTorque(int wp_id) { return MachineValue(wp_id, "machine_spindle_torque"); }
        public string GetMachineParamatersFeedrateUnit(int wp_id) { return MachineUnit(wp_id, "machine_feedrate", Technology.FeedUnit); }
        public string GetMachineParametersSpindlePowerUnit(int wp_id) { return MachineUnit(wp_id, "machine_spindle_power", "kW"); }
        public string GetMachineParametersSpindleSpeedUnit(int wp_id) { return MachineUnit(wp_id, "machine_spindle_speed", "rpm"); }
        public string GetMachineParametersSpindleTorqueUnit(int wp_id) { return MachineUnit(wp_id, "machine_spindle_torque", "Nm"); }
        public string GetMachineParametersMachineName(int wp_id, out int value_set)
        {
            var e = Store.Get(wp_id);
            value_set = e != null && e.Has("machine_name") ? 1 : 0;
            return e == null ? "" : e.Get("machine_name");
        }
        private static double MachineValue(int id, string name) { var e = Store.Get(id); return e == null ? 0 : e.GetDouble(name); }
        private static string MachineUnit(int id, string name, string unit) { var e = Store.Get(id); return e != null && e.Has(name) ? unit : "unknown"; }

        public string GetMaterialName(int wp_id) { var e = Store.Get(wp_id); return e == null ? "" : e.Get("material"); }

        public string GetWorkingstepType(int ws_id) { var e = Store.Get(ws_id); return e == null ? "" : e.Get("operation"); }

        public int GetOperationDrilling(int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter)
        {
            var op = Technology.Operation(ws_id, k => k == "DRILLING");
            cutting_depth = Technology.V(op, "cutting_depth");
            dwell_time_bottom = Technology.V(op, "dwell_time_bottom");
            feed_on_retract = Technology.V(op, "feed_on_retract");
            previous_diameter = Technology.V(op, "previous_diameter");
            return op == null ? 0 : 1;
        }
        public int GetOperationMultistepDrilling(int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter, out double depth_of_step, out double first_depth, out double retract_distance, out double dwell_time_step)
        {
            var op = Technology.Operation(ws_id, k => k == "MULTISTEP_DRILLING");
            cutting_depth = Technology.V(op, "cutting_depth");
            dwell_time_bottom = Technology.V(op, "dwell_time_bottom");
            feed_on_retract = Technology.V(op, "feed_on_retract");
            previous_diameter = Technology.V(op, "previous_diameter");
            depth_of_step = Technology.V(op, "depth_of_step");
            first_depth = Technology.V(op, "first_depth");
            retract_distance = Technology.V(op, "retract_distance");
            dwell_time_step = Technology.V(op, "dwell_time_step");
            return op == null ? 0 : 1;
        }
        public int GetOperationTapping(int ws_id, out double cutting_depth, out int chuck_required, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter)
        {
            var op = Technology.Operation(ws_id, k => k == "TAPPING");
            cutting_depth = Technology.V(op, "cutting_depth");
            chuck_required = (int)Technology.V(op, "chuck_required");
            dwell_time_bottom = Technology.V(op, "dwell_time_bottom");
            feed_on_retract = Technology.V(op, "feed_on_retract");
            previous_diameter = Technology.V(op, "previous_diameter");
            return op == null ? 0 : 1;
        }
        public int GetOperationReaming(int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter, out double waiting_x, out double waiting_y, out double waiting_z, out double depth_of_test_cut)
        {
            return BoringOrReaming("REAMING", ws_id, out cutting_depth, out dwell_time_bottom, out feed_on_retract, out previous_diameter, out waiting_x, out waiting_y, out waiting_z, out depth_of_test_cut);
        }
        public int GetOperationBoring(int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter, out double waiting_x, out double waiting_y, out double waiting_z, out double depth_of_test_cut)
        {
            return BoringOrReaming("BORING", ws_id, out cutting_depth, out dwell_time_bottom, out feed_on_retract, out previous_diameter, out waiting_x, out waiting_y, out waiting_z, out depth_of_test_cut);
        }
        private static int BoringOrReaming(string kind, int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter, out double waiting_x, out double waiting_y, out double waiting_z, out double depth_of_test_cut)
        {
            var op = Technology.Operation(ws_id, k => k == kind);
            cutting_depth = Technology.V(op, "cutting_depth");
            dwell_time_bottom = Technology.V(op, "dwell_time_bottom");
            feed_on_retract = Technology.V(op, "feed_on_retract");
            previous_diameter = Technology.V(op, "previous_diameter");
            waiting_x = Technology.V(op, "waiting_x");
            waiting_y = Technology.V(op, "waiting_y");
            waiting_z = Technology.V(op, "waiting_z");
            depth_of_test_cut = Technology.V(op, "depth_of_test_cut");
            return op == null ? 0 : 1;
        }
        public int GetOperationMilling(int ws_id, out double bottom_allowance, out double side_allowance, out double axial_depth, out double radial_depth)
        {
            var op = Technology.Operation(ws_id, k => k.EndsWith("MILLING"));
            bottom_allowance = Technology.V(op, "bottom_allowance");
            side_allowance = Technology.V(op, "side_allowance");
            axial_depth = Technology.V(op, "axial_depth");
            radial_depth = Technology.V(op, "radial_depth");
            return op == null ? 0 : 1;
        }
        public int GetOperationMillingBottomAndSide(int ws_id, out double bottom_allowance, out double side_allowance, out double axial_depth, out double radial_depth)
        {
            var op = Technology.Operation(ws_id, k => k.StartsWith("BOTTOM_AND_SIDE_") && k.EndsWith("MILLING"));
            bottom_allowance = Technology.V(op, "bottom_allowance");
            side_allowance = Technology.V(op, "side_allowance");
            axial_depth = Technology.V(op, "axial_depth");
            radial_depth = Technology.V(op, "radial_depth");
            return op == null ? 0 : 1;
        }
        public int GetOperationMillingBottom(int ws_id, out double bottom_allowance, out double axial_depth)
        {
            var op = Technology.Operation(ws_id, k => k.StartsWith("PLANE_") && k.EndsWith("MILLING"));
            bottom_allowance = Technology.V(op, "bottom_allowance");
            axial_depth = Technology.V(op, "axial_depth");
            return op == null ? 0 : 1;
        }
        public int GetOperationMillingSide(int ws_id, out double side_allowance, out double axial_depth, out double radial_depth)
        {
            var op = Technology.Operation(ws_id, k => k.StartsWith("SIDE_") && k.EndsWith("MILLING"));
            side_allowance = Technology.V(op, "side_allowance");
            axial_depth = Technology.V(op, "axial_depth");
            radial_depth = Technology.V(op, "radial_depth");
            return op == null ? 0 : 1;
        }
        public int GetOperationMillingFreeform(int ws_id)
        {
            return Technology.Operation(ws_id, k => k.StartsWith("FREEFORM_") && k.EndsWith("MILLING")) == null ? 0 : 1;
        }
    }

    public partial class ProcessClass
    {
        public void SetTechnologyFeed(int tech_id, double Feedrate) { var t = Store.Get(tech_id); if (t != null && t.Type == "TECHNOLOGY") Technology.Put(t, "feed", Feedrate); }
        public void SetTechnologySpeed(int tech_id, double spindle_speed) { var t = Store.Get(tech_id); if (t != null && t.Type == "TECHNOLOGY") Technology.Put(t, "speed", spindle_speed); }
        public int SetTechnologyFeedInTool(int tl_id, int tech_id, double Feedrate) { return Technology.PutIn(Technology.Workingsteps(tl_id), tech_id, "feed", Feedrate); }
        public int SetTechnologySpeedInTool(int tl_id, int tech_id, double SpindleSpeed) { return Technology.PutIn(Technology.Workingsteps(tl_id), tech_id, "speed", SpindleSpeed); }
        public int SetTechnologyFeedInWorkingstep(int ws_id, int tech_id, double Feedrate) { return Technology.PutIn(Technology.Workingsteps(ws_id), tech_id, "feed", Feedrate); }
        public int SetTechologySpeedInWorkingstep(int ws_id, int tech_id, double SpindleSpeed) { return Technology.PutIn(Technology.Workingsteps(ws_id), tech_id, "speed", SpindleSpeed); }

        public int SetTechnolgyConstChipModeIsOn() { return Technology.ConstChip ? 1 : 0; }
        public void SetTechnolgyConstChipModeOn() { Technology.ConstChip = true; }
        public void SetTechnolgyConstChipModeOff() { Technology.ConstChip = false; }

        public void SetMachineParametersSpeedFeed(int wp_id, double feed, double spindle_power, double spindle_speed, double spindle_torque)
        {
            var e = Store.Get(wp_id);
            if (e == null) return;
            e.Set("machine_feedrate", feed);
            e.Set("machine_spindle_power", spindle_power);
            e.Set("machine_spindle_speed", spindle_speed);
            e.Set("machine_spindle_torque", spindle_torque);
            Store.Touch();
        }
        public void SetMachineParametersMachineName(int wp_id, string name) { var e = Store.Get(wp_id); if (e != null) { e.Set("machine_name", name); Store.Touch(); } }
        public void SetMachineParametersDelete(int wp_id)
        {
            var e = Store.Get(wp_id);
            if (e == null) return;
            foreach (var name in new[] { "machine_feedrate", "machine_spindle_power", "machine_spindle_speed", "machine_spindle_torque", "machine_name" }) e.Set(name, null);
            Store.Touch();
        }

        public void material(int wp_id, string name) { var e = Store.Get(wp_id); if (e != null) { e.Set("material", name); Store.Touch(); } }

        /// <summary>Gives every toolpath of the executable (or the toolpath) the feed override; only_cross: only those with cross-section data.</summary>
        public void InitializeOverrides(int wp_ws_tp_id, double initial_value, int only_cross)
        {
            if (Store.Design == null) return;
            var e = Store.Get(wp_ws_tp_id);
            var paths = e != null && e.Type == "TOOLPATH" ? new[] { e } : Technology.Workingsteps(wp_ws_tp_id).SelectMany(Technology.Toolpaths);
            foreach (var tp in paths.Where(p => only_cross == 0 || p.Has("cross_section")).ToList()) tp.Set("override", initial_value);
            Store.Touch();
        }
    }

    public partial class AptStepMakerClass
    {
        /// <summary>Merges technologies of equal feed and speed into the first; returns how many went.</summary>
        public int CompressTechnology() { return Technology.Compress(); }
    }
}
