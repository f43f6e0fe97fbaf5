// Stand-in for the machining library: designs, files, the workplan structure and STRL links
// (the positions the library saves with a design and the links that name a design file and an
// entity in it). Part of the stand-in classes of stubs/STEPNCLib; see Store.cs for the store.
//
// Executables are entities of the types GetExecutableType reports: WORKPLAN, SELECTIVE,
// MACHINING_WORKINGSTEP, WORKPIECE_PROBING and the NC functions DISPLAY_MESSAGE,
// EXTENDED_NC_FUNCTION, PROGRAM_STOP, OPTIONAL_STOP and RETURN_HOME. A container lists its
// executables as its children; the PROJECT's first child is the main workplan.
// An STRL link is "STRL:<design file>#<workplan>,<executable>,<toolpath>,<position>".
using System;
using System.Globalization;
using System.IO;
using System.Linq;

namespace STEPNCLib.StandIn
{
    internal static class Structure
    {
        public static readonly string[] Containers = { "WORKPLAN", "SELECTIVE" };
        public static readonly string[] Functions = { "DISPLAY_MESSAGE", "EXTENDED_NC_FUNCTION", "PROGRAM_STOP", "OPTIONAL_STOP", "RETURN_HOME" };

        /// <summary>The units a new project gets.</summary>
        public static string DefaultUnits = "inch";

        public static Design New(string name)
        {
            var d = new Design { FileName = name };
            var project = d.Add("PROJECT");
            project.Set("name", name);
            project.Set("units", DefaultUnits);
            var main = d.Add("WORKPLAN");
            main.Set("name", "Main Workplan");
            project.Children.Add(main.Id);
            d.Project = project.Id;
            d.Modified = false;
            return Store.Add(d);
        }

        public static Entity Project { get { return Store.Get(Store.Design == null ? 0 : Store.Design.Project); } }

        public static int MainWorkplan { get { var p = Project; return p == null || p.Children.Count == 0 ? 0 : p.Children[0]; } }

        public static bool Is(int id, params string[] types) { return Store.Design != null && Store.Design.Is(id, types); }

        /// <summary>Puts a new executable of the type after position index (-1: first) of the plan.</summary>
        public static int InsertAfter(string type, string name, int index, int plan)
        {
            var p = Store.Get(plan);
            if (p == null || !Containers.Contains(p.Type)) return 0;
            var e = Store.Design.Add(type);
            e.Set("name", name);
            Place(e.Id, index, p);
            return e.Id;
        }

        public static void Place(int id, int index, Entity plan)
        {
            plan.Children.Insert(Math.Max(0, Math.Min(index + 1, plan.Children.Count)), id);
            Store.Touch();
        }

        // STRL ------------------------------------------------------------------------------

        public static string MakeLink(string file, int wp, int ws, int tp, double d)
        {
            return string.Format(CultureInfo.InvariantCulture, "STRL:{0}#{1},{2},{3},{4}", file, wp, ws, tp, d);
        }

        public static void Capture(int wp, int ws, int tp, double d)
        {
            Project.Set("strl", MakeLink(Store.Design.FileName, wp, ws, tp, d));
        }

        /// <summary>The position part of a link, or false when it is no link.</summary>
        public static bool ParseLink(string strl, out string file, out int wp, out int ws, out int tp, out double d)
        {
            file = ""; wp = ws = tp = 0; d = 0;
            strl = (strl ?? "").Trim();
            int hash = strl.LastIndexOf('#');
            if (!strl.StartsWith("STRL:") || hash < 0) return false;
            file = strl.Substring(5, hash - 5);
            var parts = strl.Substring(hash + 1).Split(',');
            return file.Length > 0 && parts.Length == 4
                && int.TryParse(parts[0], out wp) && int.TryParse(parts[1], out ws) && int.TryParse(parts[2], out tp)
                && double.TryParse(parts[3], NumberStyles.Float, CultureInfo.InvariantCulture, out d);
        }

        /// <summary>The design's saved position; 0 when it has none.</summary>
        public static int Restore(out int wp, out int ws, out int tp, out double d)
        {
            string file;
            var p = Project;
            return p != null && ParseLink(p.Get("strl"), out file, out wp, out ws, out tp, out d) ? 1 : Zero(out wp, out ws, out tp, out d);
        }

        private static int Zero(out int wp, out int ws, out int tp, out double d) { wp = ws = tp = 0; d = 0; return 0; }

        /// <summary>Opens the design the link names, at the entity it names.</summary>
        public static void Follow(string strl)
        {
            string file; int wp, ws, tp; double d;
            if (!ParseLink(strl, out file, out wp, out ws, out tp, out d)) throw new ArgumentException("not an STRL link: " + strl);
            if (!File.Exists(file) && !Store.Designs.Any(o => o.FileName == file)) throw new FileNotFoundException(file);
            Store.Open(file);
            Project.Set("strl", strl.Trim());
            Project.Set("url", strl.Trim());
        }

        /// <summary>The design and entity a link names, loaded apart from the open designs.</summary>
        public static Entity Target(int ent)
        {
            var e = Store.Get(ent);
            string file; int wp, ws, tp; double d;
            if (e == null || !ParseLink(e.Get("strl_link"), out file, out wp, out ws, out tp, out d)) return null;
            var open = Store.Designs.FirstOrDefault(o => o.FileName == file);
            var src = open ?? (File.Exists(file) ? Design.Load(file) : null);
            return src == null ? null : src.Get(ws != 0 ? ws : wp);
        }
    }

    public partial class FinderClass
    {
        public void Open238(string file_name) { Store.Open(file_name); }
        public void Reset() { }
        public string GetProjectName() { var p = Structure.Project; return p == null ? "" : p.Get("name"); }
        public int GetMainWorkplan() { return Structure.MainWorkplan; }
        public int GetWorkplanSize(int wp_id) { return GetNestedExecutableCount(wp_id); }
        public string GetExecutableType(int exe_id) { var e = Store.Get(exe_id); return e == null ? "" : e.Type; }
        public string GetExecutableName(int exe_id) { var e = Store.Get(exe_id); return e == null ? "" : e.Get("name"); }
        public int GetNestedExecutableCount(int exe_id) { var e = Store.Get(exe_id); return e == null || !Structure.Containers.Contains(e.Type) ? 0 : e.Children.Count; }
        public int GetNestedExecutableNext(int wp_id, int index) { return index >= 0 && index < GetNestedExecutableCount(wp_id) ? Store.Get(wp_id).Children[index] : 0; }
        public string GetFunctionDisplayMessage(int exe_id) { var e = Store.Get(exe_id); return e == null ? "" : e.Get("message"); }
        public string GetFunctionExtendedNcDescription(int eid) { var e = Store.Get(eid); return e == null ? "" : e.Get("description"); }
        public int IsWorkingstep(int exe_id) { return Structure.Is(exe_id, "MACHINING_WORKINGSTEP", "WORKPIECE_PROBING") ? 1 : 0; }
        public int IsNcFunction(int exe_id) { return Structure.Is(exe_id, Structure.Functions) ? 1 : 0; }
        public int IsProgramStructure(int exe_id) { return Structure.Is(exe_id, Structure.Containers) ? 1 : 0; }
        public int IsWorkplan(int exe_id) { return Structure.Is(exe_id, "WORKPLAN") ? 1 : 0; }
        public int IsSelective(int exe_id) { return Structure.Is(exe_id, "SELECTIVE") ? 1 : 0; }
        public int IsWorkplanWithSetup(int exe_id) { return Structure.Is(exe_id, "WORKPLAN") && Store.Get(exe_id).Has("setup") ? 1 : 0; }
        public int Opened238Strl(out int wp_id, out int ws_id, out int tp_id, out double d) { return Structure.Restore(out wp_id, out ws_id, out tp_id, out d); }

        public int CursorDesignCount() { return Store.Designs.Count; }
        public int CursorDesignAt() { return Store.Current; }
        public string CursorDesignNameAt(int index) { return index >= 0 && index < Store.Designs.Count ? Path.GetFileName(Store.Designs[index].FileName) : ""; }
        public int CursorDesignModifiedAt(int index) { return index >= 0 && index < Store.Designs.Count && Store.Designs[index].Modified ? 1 : 0; }
        public string CursorDesignFileName() { return Store.Design == null ? "" : Store.Design.FileName; }
        public int CursorHasLeft() { return Store.Current > 0 ? 1 : 0; }
        public int CursorHasRight() { return Store.Current < Store.Designs.Count - 1 ? 1 : 0; }
        public int CursorGoLeft() { return CursorGoToDesignAt(Store.Current - 1); }
        public int CursorGoRight() { return CursorGoToDesignAt(Store.Current + 1); }
        public int CursorGoToDesignAt(int index)
        {
            if (index < 0 || index >= Store.Designs.Count) return 0;
            Store.Current = index;
            return 1;
        }
        /// <summary>Reads the current design's file again; a design never saved stays as it is.</summary>
        public void CursorRefreshDesign()
        {
            var d = Store.Design;
            if (d != null && File.Exists(d.FileName)) Store.Designs[Store.Current] = Design.Load(d.FileName);
        }
    }

    public partial class AptStepMakerClass
    {
        /// <summary>The start point last given to FirstPathStartPoint; a project made later starts there too.</summary>
        private string startPoint;

        public void NewProject(string project_name)
        {
            Structure.New(project_name);
            if (startPoint != null) Structure.Project.Set("start_point", startPoint);
        }
        public void Reset() { }
        public void Open238(string file_name) { Store.Add(Design.Load(file_name)); }
        /// <summary>An AP224 file of this stand-in holds its features; each becomes a workingstep.</summary>
        public void Open224andMakeWorkingSteps(string file_name)
        {
            var d = Design.Load(file_name);
            d.FileName = file_name;
            Store.Add(d);
            if (d.Project == 0)
            {
                var project = d.Add("PROJECT");
                project.Set("name", Path.GetFileNameWithoutExtension(file_name));
                var main = d.Add("WORKPLAN");
                main.Set("name", "Main Workplan");
                project.Children.Add(main.Id);
                d.Project = project.Id;
            }
            var plan = Store.Get(Structure.MainWorkplan);
            foreach (var f in d.OfType("MANUFACTURING_FEATURE").ToList())
            {
                var ws = d.Add("MACHINING_WORKINGSTEP");
                ws.Set("name", f.Get("name"));
                ws.Set("feature", f.Id);
                plan.Children.Add(ws.Id);
            }
        }
        public void SaveAsP21(string file_name) { Store.Design.SaveP21(file_name); }
        public void SaveAsModules(string file_name) { Store.Design.SaveXml(file_name); }
        public int GetCurrentProject() { return Store.Design == null ? 0 : Store.Design.Project; }
        public void DefaultToInches() { Structure.DefaultUnits = "inch"; }
        public void DefaultToMillimeters() { Structure.DefaultUnits = "mm"; }
        public void FirstPathStartPoint(double x, double y, double z)
        {
            startPoint = Entity.FormatNumbers(new[] { x, y, z });
            if (Structure.Project == null) return;
            Structure.Project.Set("start_point", startPoint);
            Store.Touch();
        }
        public void Inches() { Structure.Project.Set("units", "inch"); }
        public void Millimeters() { Structure.Project.Set("units", "mm"); }
        public int UsingEnglishUnits() { var p = Structure.Project; return p != null && p.Get("units") == "inch" ? 1 : 0; }
        public int UsingFrenchUnits() { var p = Structure.Project; return p != null && p.Get("units") == "mm" ? 1 : 0; }

        public void SetName(int ent_id, string name) { var e = Store.Get(ent_id); if (e != null) { e.Set("name", name); Store.Touch(); } }
        public int NestWorkplanAfter(string plan_name, int index, int wp_id) { return Structure.InsertAfter("WORKPLAN", plan_name, index, wp_id); }
        public int WorkingstepAfter(string label, int index, int plan_id) { return Structure.InsertAfter("MACHINING_WORKINGSTEP", label, index, plan_id); }
        public int GoHomeAfter(string label, int index, int plan_id) { return Structure.InsertAfter("RETURN_HOME", label, index, plan_id); }
        public int StopAfter(string label, int index, int plan_id) { return Structure.InsertAfter("PROGRAM_STOP", label, index, plan_id); }
        public int OptionalStopAfter(string label, int index, int plan_id) { return Structure.InsertAfter("OPTIONAL_STOP", label, index, plan_id); }
        public int PPrintAfter(string label, string message, int index, int plan_id)
        {
            int id = Structure.InsertAfter("DISPLAY_MESSAGE", label, index, plan_id);
            if (id != 0) Store.Get(id).Set("message", message);
            return id;
        }
        public int ExtendedNcFunctionAfter(string label, string description, int index, int plan_id)
        {
            int id = Structure.InsertAfter("EXTENDED_NC_FUNCTION", label, index, plan_id);
            if (id != 0) Store.Get(id).Set("description", description);
            return id;
        }
        public void DeleteExecutable(int exe_id) { if (exe_id != Structure.MainWorkplan) Store.Design.Remove(exe_id); }
        public void ExecutableMoveAfter(int exe_id, int index, int plan_id)
        {
            var plan = Store.Get(plan_id);
            if (plan == null || Store.Get(exe_id) == null) return;
            var old = Store.Design.ParentOf(exe_id);
            if (old != null) old.Children.Remove(exe_id);
            Structure.Place(exe_id, index, plan);
        }
        public int WorkplanToSelective(int wp_id) { return Retype(wp_id, "WORKPLAN", "SELECTIVE"); }
        public int WorkplanFromSelective(int sel_id) { return Retype(sel_id, "SELECTIVE", "WORKPLAN"); }
        private static int Retype(int id, string from, string to)
        {
            var e = Store.Get(id);
            if (e == null || e.Type != from || id == Structure.MainWorkplan) return 0;
            e.Type = to;
            Store.Touch();
            return id;
        }
        public void SetCNCexportExecEnabled(int ws_id) { var e = Store.Get(ws_id); if (e != null) { e.Set("disabled", null); Store.Touch(); } }
        public void SetCNCexportExecDisabled(int ws_id) { var e = Store.Get(ws_id); if (e != null) { e.Set("disabled", "1"); Store.Touch(); } }
        public int GetCNCexportExecIsEnabled(int ws_id) { var e = Store.Get(ws_id); return e != null && !e.Has("disabled") ? 1 : 0; }
        public void SetCNCexportExecSpeedprofileActive(int ws_id, int yn) { var e = Store.Get(ws_id); if (e != null) { e.Set("speed_profile", yn != 0 ? "1" : null); Store.Touch(); } }
        public int GetCNCexportExecSpeedprofileActive(int ws_id) { var e = Store.Get(ws_id); return e != null && e.Has("speed_profile") ? 1 : 0; }

        public void WorkplanSetup(int plan_id, double x, double y, double z, double i, double j, double k, double a, double b, double c) { WorkplanSetupPut(plan_id, x, y, z, i, j, k, a, b, c); }
        public void WorkplanSetupPut(int plan_id, double x, double y, double z, double i, double j, double k, double a, double b, double c)
        {
            var e = Store.Get(plan_id);
            if (e == null) return;
            e.SetNumbers("setup", x, y, z, i, j, k, a, b, c);
            Store.Touch();
        }
        public void WorkplanSetupGet(int plan_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c)
        {
            var e = Store.Get(plan_id);
            var v = Entity.ParseNumbers(e == null ? "" : e.Get("setup"), 9);
            x = v[0]; y = v[1]; z = v[2]; i = v[3]; j = v[4]; k = v[5]; a = v[6]; b = v[7]; c = v[8];
        }
        public void WorkplanSetupDelete(int plan_id) { var e = Store.Get(plan_id); if (e != null) { e.Set("setup", null); Store.Touch(); } }

        public int STRLCapture(int wp_id, int ws_id, int tp_id, double d) { Structure.Capture(wp_id, ws_id, tp_id, d); return 1; }
        public int STRLRestore(out int wp_id, out int ws_id, out int tp_id, out double d) { return Structure.Restore(out wp_id, out ws_id, out tp_id, out d); }
        /// <summary>Writes a copy that carries the position; the design keeps its own file name.</summary>
        public void SaveAsP21WithSTRL(string file_name, int wp_id, int ws_id, int tp_id, double d) { SaveCopyWithSTRL(file_name, wp_id, ws_id, tp_id, d, Store.Design.SaveP21); }
        public void SaveAsModulesWithSTRL(string filename, int wp_id, int ws_id, int tp_id, double d) { SaveCopyWithSTRL(filename, wp_id, ws_id, tp_id, d, Store.Design.SaveXml); }
        private static void SaveCopyWithSTRL(string file_name, int wp_id, int ws_id, int tp_id, double d, Action<string> save)
        {
            var design = Store.Design;
            string name = design.FileName;
            bool modified = design.Modified;
            design.FileName = file_name;
            Structure.Capture(wp_id, ws_id, tp_id, d);
            save(file_name);
            design.FileName = name;
            design.Modified = modified;
        }
        public string SetNameCreateSTRL(int wp_id, int ws_id, int tp_id, double d) { return Structure.MakeLink(Store.Design.FileName, wp_id, ws_id, tp_id, d); }
        public void SetNameSTRL(int ent_id, string strl) { var e = Store.Get(ent_id); if (e != null) { e.Set("strl_link", strl == "" ? null : strl); Store.Touch(); } }
        public string SetNameGetSTRL(int ent_id) { var e = Store.Get(ent_id); return e == null ? "" : e.Get("strl_link"); }
        public int SetNameHasSTRL(int ent_id) { return SetNameGetSTRL(ent_id) != "" ? 1 : 0; }
        public int SetNameCheckSTRL(int ent_id)
        {
            string file; int wp, ws, tp; double d;
            return Structure.ParseLink(SetNameGetSTRL(ent_id), out file, out wp, out ws, out tp, out d) ? 1 : 0;
        }
        public int SetNameHitSTRL(int ent_id)
        {
            try { Structure.Follow(SetNameGetSTRL(ent_id)); return 1; }
            catch (Exception) { return 0; }
        }
        public void OpenUsingSTRL(string strl) { Structure.Follow(strl); }
        public int URLHas() { var p = Structure.Project; return p != null && p.Get("url") != "" ? 1 : 0; }
        public string URLGet() { var p = Structure.Project; return p == null ? "" : p.Get("url"); }

        /// <summary>Copies the operation of the linked workingstep: its toolpaths and technology; gives the workingstep.</summary>
        public int ImportWorkingstepOperationFromSTRL(int ws_id)
        {
            var src = Structure.Target(ws_id);
            var ws = Store.Get(ws_id);
            if (src == null || ws == null) return 0;
            foreach (var c in ws.Children.ToArray()) Store.Design.Remove(c);
            foreach (var name in new[] { "feed", "speed" }) ws.Set(name, src.Has(name) ? src.Get(name) : null);
            var from = Store.Designs.FirstOrDefault(o => o.Get(src.Id) == src) ?? Design.Load(SourceFile(ws_id));
            foreach (var c in src.Children) ws.Children.Add(CopyEntity(from, c));
            Store.Touch();
            return ws_id;
        }

        /// <summary>Copies the values of the linked workingstep's tool onto this workingstep's tool; gives that tool.</summary>
        public int ImportToolParametersFromSTRL(int ws_id)
        {
            var src = Structure.Target(ws_id);
            var ws = Store.Get(ws_id);
            if (src == null || ws == null) return 0;
            var from = Store.Designs.FirstOrDefault(o => o.Get(src.Id) == src) ?? Design.Load(SourceFile(ws_id));
            var srcTool = from.Get(src.GetInt("tool"));
            var tool = Store.Get(ws.GetInt("tool"));
            if (srcTool == null) return 0;
            if (tool == null) { tool = Store.Design.Add(srcTool.Type); ws.Set("tool", tool.Id); }
            foreach (var kv in srcTool.Values) tool.Values[kv.Key] = kv.Value;
            Store.Touch();
            return tool.Id;
        }

        /// <summary>Copies the to-be and as-is workpieces of the linked executable; asis_id gets the new as-is one.</summary>
        public int ImportWorkpiecesFromSTRL(int exe_id, out int asis_id)
        {
            asis_id = 0;
            var src = Structure.Target(exe_id);
            var exe = Store.Get(exe_id);
            if (src == null || exe == null) return 0;
            var from = Store.Designs.FirstOrDefault(o => o.Get(src.Id) == src) ?? Design.Load(SourceFile(exe_id));
            int tobe = 0;
            if (src.GetInt("tobe") != 0) { tobe = CopyEntity(from, src.GetInt("tobe")); exe.Set("tobe", tobe); }
            if (src.GetInt("asis") != 0) { asis_id = CopyEntity(from, src.GetInt("asis")); exe.Set("asis", asis_id); }
            Store.Touch();
            return tobe;
        }

        private static string SourceFile(int ent)
        {
            string file; int wp, ws, tp; double d;
            Structure.ParseLink(Store.Get(ent).Get("strl_link"), out file, out wp, out ws, out tp, out d);
            return file;
        }

        /// <summary>A copy in the current design of an entity of another design and the entities below it.</summary>
        private static int CopyEntity(Design from, int id)
        {
            var src = from.Get(id);
            if (src == null) return 0;
            var e = Store.Design.Add(src.Type);
            foreach (var kv in src.Values) e.Values[kv.Key] = kv.Value;
            foreach (var c in src.Children) e.Children.Add(CopyEntity(from, c));
            return e.Id;
        }
    }

    public partial class StepncSystemClass
    {
        // The stand-in has no licence key: the program runs as its free version.
        public int GetKeyPresent() { return 0; }
        public string GetKeyOwner() { return ""; }
        public string GetKeyCompany() { return ""; }
    }
}
