// Stand-in for the machining library: the toolpaths of workingsteps, how NC code imports build
// them, and the path reads. Part of the stand-in classes of stubs/STEPNCLib; see Store.cs for the
// store and Structure.cs for the workplan structure.
//
// A workingstep's Children are its TOOLPATH entities: "points" = "x y z;x y z;..." in the
// project's units, "rapid" = "1" for rapid moves; a cutting path has "feed", "speed" (when not 0)
// and "technology" = the TECHNOLOGY entity ("feed", "speed") made for each feed and speed of a
// workingstep. A path's own feed or speed goes before its technology's. A new toolpath starts at
// the point where the one before it ended (the first one of an import at the project's
// "start_point" when set). The workingstep's "technology" is the technology of its first
// cutting path, its "tool" a CUTTING_TOOL entity ("number", "identifier").
// ImportWorkingstepPaths copies the toolpaths (and their technologies) of the workingstep of the
// same name in a design file. ReadCrossSectionData keeps the file's lines in value
// "cross_section" of the executable and marks the toolpaths below it with "cross_section" = "1".
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

namespace STEPNCLib.StandIn
{
    internal static class Toolpaths
    {
        /// <summary>Where the tool stands before the first move (the project's "start_point"); null when not set.</summary>
        public static double[] StartPoint
        {
            get
            {
                var p = Structure.Project;
                var v = p == null ? new double[0] : p.Get("start_point").Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)
                    .Select(s => double.Parse(s, CultureInfo.InvariantCulture)).ToArray();
                return v.Length == 3 ? v : null;
            }
        }

        public static IEnumerable<Entity> Of(int ws_id)
        {
            var ws = Store.Get(ws_id);
            if (ws == null) return Enumerable.Empty<Entity>();
            return ws.Children.Select(Store.Get).Where(e => e != null && e.Type == "TOOLPATH");
        }

        public static List<double[]> Points(Entity path)
        {
            return path.Get("points").Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries)
                .Select(p => Entity.ParseNumbers(p, 3)).ToList();
        }

        public static string Format(double[] p)
        {
            return Entity.FormatNumbers(p);
        }

        public static bool IsRapid(Entity path) { return path.Get("rapid") == "1"; }

        public static double Feed(Entity path) { return IsRapid(path) ? 0 : Value(path, "feed"); }

        public static double Speed(Entity path) { return Value(path, "speed"); }

        private static double Value(Entity path, string name)
        {
            var t = Store.Get(path.GetInt("technology"));
            return path.Has(name) || t == null ? path.GetDouble(name) : t.GetDouble(name);
        }

        /// <summary>The toolpaths of an executable and of the executables nested in it.</summary>
        public static IEnumerable<Entity> Below(int exe_id)
        {
            var e = Store.Get(exe_id);
            if (e == null) return Enumerable.Empty<Entity>();
            return Structure.Containers.Contains(e.Type) ? e.Children.SelectMany(Below) : Of(exe_id);
        }

        /// <summary>The tool of that number, made when the design has none.</summary>
        public static Entity Tool(int number, string identifier)
        {
            var tool = Store.Design.OfType("CUTTING_TOOL").FirstOrDefault(t => t.GetInt("number") == number);
            if (tool != null) return tool;
            tool = Store.Design.Add("CUTTING_TOOL");
            tool.Set("number", number);
            if (!string.IsNullOrEmpty(identifier)) tool.Set("identifier", identifier);
            return tool;
        }

        /// <summary>Copies the toolpaths of a workingstep of another design (or this one) onto ws.</summary>
        public static void CopyPaths(Design from, Entity src, Entity ws)
        {
            var techs = new Dictionary<int, int>();
            Func<int, int> tech = id =>
            {
                var t = from.Get(id);
                if (t == null) return 0;
                if (!techs.ContainsKey(id))
                {
                    var copy = Store.Design.Add(t.Type);
                    foreach (var kv in t.Values) copy.Values[kv.Key] = kv.Value;
                    techs[id] = copy.Id;
                }
                return techs[id];
            };
            var paths = src.Children.Select(from.Get).Where(e => e != null && e.Type == "TOOLPATH").ToList();
            foreach (var old in Of(ws.Id).ToList()) Store.Design.Remove(old.Id);
            foreach (var p in paths)
            {
                var e = Store.Design.Add("TOOLPATH");
                foreach (var kv in p.Values) e.Values[kv.Key] = kv.Value;
                if (p.Has("technology")) e.Set("technology", tech(p.GetInt("technology")));
                ws.Children.Add(e.Id);
            }
            int wsTech = tech(src.GetInt("technology"));
            ws.Set("technology", wsTech == 0 ? null : (object)wsTech);
            Store.Touch();
        }
    }

    /// <summary>
    /// Turns the moves an NC code reader finds into workingsteps and toolpaths: each tool change
    /// starts a workingstep in the plan; consecutive moves with the same rapid flag, feed and speed
    /// make one toolpath.
    /// </summary>
    internal sealed class PathBuilder
    {
        private readonly Entity plan;
        private Entity ws, path;
        private string pathKey;
        private readonly StringBuilder points = new StringBuilder();
        private readonly Dictionary<string, Entity> techs = new Dictionary<string, Entity>();
        private double[] pos = Toolpaths.StartPoint;
        private int toolNumber;
        private string toolIdentifier = "", wsName = "";
        public double Feed, Speed, Scale = 1;

        /// <summary>New workingsteps go into a new workplan named after the file, at the end of the main workplan.</summary>
        public PathBuilder(string file)
        {
            var main = Store.Get(Structure.MainWorkplan);
            if (main == null) throw new InvalidOperationException("no design is open");
            plan = Store.Design.Add("WORKPLAN");
            plan.Set("name", Path.GetFileName(file));
            main.Children.Add(plan.Id);
        }

        /// <summary>All moves go into this workingstep, in place of its toolpaths; tool changes are passed over.</summary>
        public PathBuilder(Entity workingstep)
        {
            ws = workingstep;
            foreach (var old in Toolpaths.Of(ws.Id).ToList()) Store.Design.Remove(old.Id);
            ws.Set("technology", null);
        }

        public double[] Pos { get { return pos ?? new double[3]; } }

        /// <summary>The file's units: inch or millimetre; coordinates and feeds are scaled to the project's.</summary>
        public void Units(bool inch)
        {
            bool projectMm = Structure.Project.Get("units") == "mm";
            Scale = inch == projectMm ? (inch ? 25.4 : 1 / 25.4) : 1;
        }

        public void Tool(int number, string identifier, string name)
        {
            if (plan == null) return;
            Finish();
            ws = null;
            toolNumber = number;
            toolIdentifier = string.IsNullOrEmpty(identifier) ? "T" + number : identifier;
            wsName = name;
        }

        public void Move(double x, double y, double z, bool rapid)
        {
            if (ws == null) NewWorkingstep();
            string key = rapid ? "rapid" : Feed.ToString("R", CultureInfo.InvariantCulture) + "/" + Speed.ToString("R", CultureInfo.InvariantCulture);
            if (path == null || key != pathKey)
            {
                Finish();
                path = Store.Design.Add("TOOLPATH");
                ws.Children.Add(path.Id);
                pathKey = key;
                if (rapid) path.Set("rapid", "1");
                else
                {
                    var t = Technology();
                    path.Set("technology", t.Id);
                    path.Set("feed", Feed);
                    if (!ws.Has("technology")) ws.Set("technology", t.Id);
                    if (Speed != 0) path.Set("speed", Speed);
                }
                if (pos != null) points.Append(Toolpaths.Format(pos));
            }
            pos = new[] { x, y, z };
            if (points.Length > 0) points.Append(';');
            points.Append(Toolpaths.Format(pos));
        }

        /// <summary>Stores the points of the toolpath being built.</summary>
        public void Finish()
        {
            if (path != null) path.Set("points", points.ToString());
            path = null;
            points.Clear();
            Store.Touch();
        }

        private void NewWorkingstep()
        {
            ws = Store.Design.Add("MACHINING_WORKINGSTEP");
            ws.Set("name", wsName != "" ? wsName : "Tool " + toolNumber);
            plan.Children.Add(ws.Id);
            if (toolNumber != 0) ws.Set("tool", Toolpaths.Tool(toolNumber, toolIdentifier).Id);
            techs.Clear();
            path = null;
        }

        private Entity Technology()
        {
            Entity t;
            if (techs.TryGetValue(pathKey, out t)) return t;
            t = Store.Design.Add("TECHNOLOGY");
            t.Set("feed", Feed);
            t.Set("speed", Speed);
            techs[pathKey] = t;
            return t;
        }
    }

    public partial class FinderClass
    {
        public int GetWorkingstepPathCount(int ws_id) { return Toolpaths.Of(ws_id).Count(); }

        public int GetWorkingstepPathNext(int ws_id, int index, out int is_contact)
        {
            is_contact = 0;
            var p = Toolpaths.Of(ws_id).ElementAtOrDefault(index);
            return p == null ? 0 : p.Id;
        }

        public void GetPathProcess(int path_id, out double feed, out double RPM, out int is_rapid, out int is_coolant_on)
        {
            var p = Store.Get(path_id);
            feed = p == null ? 0 : Toolpaths.Feed(p);
            RPM = p == null ? 0 : Toolpaths.Speed(p);
            is_rapid = p != null && Toolpaths.IsRapid(p) ? 1 : 0;
            is_coolant_on = p == null ? 0 : p.GetInt("coolant");
        }
    }

    public partial class AptStepMakerClass
    {
        /// <summary>Takes the toolpaths of the workingstep of the same name in a design file.</summary>
        public void ImportWorkingstepPaths(int ws_id, string file_name)
        {
            var ws = Store.Get(ws_id);
            if (ws == null) return;
            var from = Store.Designs.FirstOrDefault(d => d.FileName == file_name) ?? Design.Load(file_name);
            var src = from.OfType("MACHINING_WORKINGSTEP").FirstOrDefault(e => e.Get("name") == ws.Get("name"));
            if (src == null || src == ws) return;
            Toolpaths.CopyPaths(from, src, ws);
        }
    }

    public partial class ProcessClass
    {
        public void ReadCrossSectionData(string file_name, int ws_id)
        {
            var e = Store.Get(ws_id);
            if (e == null) return;
            e.Set("cross_section", string.Join("\n", File.ReadAllLines(file_name)));
            foreach (var p in Toolpaths.Below(ws_id)) p.Set("cross_section", "1");
            Store.Touch();
        }
    }
}
