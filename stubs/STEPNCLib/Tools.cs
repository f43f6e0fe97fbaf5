// Stand-in for the machining library: cutting tools, their properties, current values and advice,
// and ISO 13399 tool data. Part of the stand-in classes of stubs/STEPNCLib; see Store.cs.
//
// A tool is a CUTTING_TOOL entity (listed by the design, child of nothing). A workingstep's value
// "tool" holds its id; the tool getters take a tool id or a workingstep id. Tool values, each
// named after its property: "number", "identifier", "type", "diameter", "corner_radius",
// "horizontal_distance", "vertical_distance", "functional_length" (also GetToolLength),
// "overall_assembly_length", "cutting_edge_angle", "tip_angle", "flute_count", "flute_length",
// "hand_of_cut", "material", "material_standard", "coolant_through_tool" (1/0), "expected_life",
// "thread_pitch", "thread_size", "thread_taper_count", "thread_form_type", "recommended_feed",
// "recommended_speed"; current values "current_diameter", "current_length",
// "current_corner_radius"; advice "diameter_advice", "length_advice", "corner_radius_advice" with
// "<advice>_status"; "actual_flutes" (the flute count NC export uses); "product" = the WORKPIECE
// id of the tool's shape; "iso13399_file" = the name of the ISO 13399 file it was loaded from.
// A value is "set" when the tool holds it.
//
// ISO 13399 data: a folder of files, one tool a file, "name=value" lines. The names are the tool
// value names above (others are kept as they are); a value that reads as a number is a numeric
// attribute, any other a string attribute.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;

namespace STEPNCLib.StandIn
{
    /// <summary>
    /// Resolves a tool id or a workingstep id to its CUTTING_TOOL entity through Of, and backs the
    /// getters, setters, advice calls and ISO 13399 calls of the finder, process, maker and
    /// tolerance classes with its values. A getter reports 0 or "" with its flag at 0 when the id
    /// names no tool or the tool lacks the value. Setters write to the tool and call Store.Touch,
    /// and do nothing when no tool is found. TakeAdvice pairs Advice[i] with Current[i] by
    /// position, so a reorder of either array changes which value gets copied. Load matches a file
    /// to an existing tool by "number" and then by "identifier", and adds a new tool only when
    /// neither matches.
    /// </summary>
    internal static class Tooling
    {
        public static readonly string[] Identity = { "number", "identifier", "type", "product", "iso13399_file" };
        private static readonly string[] Current = { "current_diameter", "current_length", "current_corner_radius" };
        private static readonly string[] Advice = { "diameter_advice", "length_advice", "corner_radius_advice" };

        public static IEnumerable<Entity> All
        {
            get { return Store.Design == null ? Enumerable.Empty<Entity>() : Store.Design.OfType("CUTTING_TOOL"); }
        }

        /// <summary>The tool an id names: the tool itself or a workingstep's tool; else null.</summary>
        public static Entity Of(int id)
        {
            var e = Store.Get(id);
            if (e != null && e.Type != "CUTTING_TOOL") e = Store.Get(e.GetInt("tool"));
            return e != null && e.Type == "CUTTING_TOOL" ? e : null;
        }

        public static Entity ByValue(string name, string value)
        {
            return All.FirstOrDefault(t => t.Get(name) == value);
        }

        public static double Get(int id, string name, out int value_set)
        {
            var t = Of(id);
            value_set = t != null && t.Has(name) ? 1 : 0;
            return t == null ? 0 : t.GetDouble(name);
        }

        public static string GetString(int id, string name, out int value_set)
        {
            var t = Of(id);
            value_set = t != null && t.Has(name) ? 1 : 0;
            return t == null ? "" : t.Get(name);
        }

        public static string GetString(int id, string name)
        {
            var t = Of(id);
            return t == null ? "" : t.Get(name);
        }

        public static double GetCurrent(int id, string nominal, string current, out int nominal_set, out int current_set, out double nominal_value)
        {
            nominal_value = Get(id, nominal, out nominal_set);
            return Get(id, current, out current_set);
        }

        public static void Set(int id, string name, object value)
        {
            var t = Of(id);
            if (t == null) return;
            t.Set(name, value);
            Store.Touch();
        }

        public static void Reset()
        {
            foreach (var t in All)
                foreach (var name in Current.Concat(Advice).Concat(Advice.Select(a => a + "_status")))
                    if (t.Has(name)) { t.Set(name, null); Store.Touch(); }
        }

        public static void TakeAdvice()
        {
            foreach (var t in All)
                for (int i = 0; i < Advice.Length; i++)
                    if (t.Has(Advice[i])) { t.Set(Current[i], t.Get(Advice[i])); Store.Touch(); }
        }

        // ISO 13399 ---------------------------------------------------------------------------

        public static List<KeyValuePair<string, string>> ReadAttributes(string file)
        {
            return File.ReadAllLines(file).Select(l => l.Split(new[] { '=' }, 2))
                .Where(p => p.Length == 2 && p[0].Trim() != "")
                .Select(p => new KeyValuePair<string, string>(p[0].Trim(), p[1].Trim())).ToList();
        }

        public static void Load(string directory)
        {
            foreach (var file in Directory.GetFiles(directory).OrderBy(f => f, StringComparer.Ordinal))
            {
                var attrs = ReadAttributes(file);
                var number = attrs.Where(a => a.Key == "number").Select(a => a.Value).FirstOrDefault();
                var identifier = attrs.Where(a => a.Key == "identifier").Select(a => a.Value).FirstOrDefault();
                var tool = (number != null ? ByValue("number", number) : null)
                    ?? (identifier != null ? ByValue("identifier", identifier) : null)
                    ?? Store.Design.Add("CUTTING_TOOL");
                foreach (var a in attrs.Where(a => a.Key != "product" && a.Key != "iso13399_file")) tool.Set(a.Key, a.Value);
                tool.Set("iso13399_file", Path.GetFileName(file));
                Store.Touch();
            }
        }

        public static void Save(string directory)
        {
            Directory.CreateDirectory(directory);
            foreach (var t in All)
            {
                var name = t.Has("iso13399_file") ? t.Get("iso13399_file") : "tool" + t.Id + ".txt";
                File.WriteAllLines(Path.Combine(directory, name),
                    t.Values.Where(kv => kv.Key != "product" && kv.Key != "iso13399_file").Select(kv => kv.Key + "=" + kv.Value));
            }
        }

        /// <summary>The numeric or the string attributes of the tool's file in the folder.</summary>
        public static List<KeyValuePair<string, string>> Attributes(int id, string directory, bool numeric)
        {
            var t = Of(id);
            var file = t == null || !t.Has("iso13399_file") ? "" : Path.Combine(directory ?? "", t.Get("iso13399_file"));
            if (!File.Exists(file)) return new List<KeyValuePair<string, string>>();
            double d;
            return ReadAttributes(file).Where(a => double.TryParse(a.Value, NumberStyles.Float, CultureInfo.InvariantCulture, out d) == numeric).ToList();
        }
    }

    public partial class FinderClass
    {
        public int GetToolAllCount() { return Tooling.All.Count(); }
        public int GetToolAllNext(int index) { var t = Tooling.All.ElementAtOrDefault(index); return t == null ? 0 : t.Id; }
        public int GetWorkingstepTool(int ws_id) { var t = Store.Get(ws_id) == null ? null : Store.Get(Store.Get(ws_id).GetInt("tool")); return t != null && t.Type == "CUTTING_TOOL" ? t.Id : 0; }
        public int GetWorkplanToolCount(int wp_id) { return Technology.ToolsOf(wp_id).Count; }
        public int GetWorkplanToolNext(int wp_id, int index) { var l = Technology.ToolsOf(wp_id); return index >= 0 && index < l.Count ? l[index] : 0; }

        public string GetToolNumber(int ws_id) { return Tooling.GetString(ws_id, "number"); }
        public string GetToolIdentifier(int ws_id) { return Tooling.GetString(ws_id, "identifier"); }
        public string GetToolType(int tool_id) { return Tooling.GetString(tool_id, "type"); }
        public int GetToolProductID(int tl_id) { var t = Tooling.Of(tl_id); return t == null ? 0 : t.GetInt("product"); }
        public string GetToolPartName(int ws_id)
        {
            var p = Store.Get(GetToolProductID(ws_id));
            return p == null ? "" : p.Get("name");
        }

        public double GetToolDiameter(int ws_id, out int value_set) { return Tooling.Get(ws_id, "diameter", out value_set); }
        public double GetToolCornerRadius(int ws_id, out int value_set) { return Tooling.Get(ws_id, "corner_radius", out value_set); }
        public double GetToolHorizontalDistance(int ws_id, out int value_set) { return Tooling.Get(ws_id, "horizontal_distance", out value_set); }
        public double GetToolVerticalDistance(int ws_id, out int value_set) { return Tooling.Get(ws_id, "vertical_distance", out value_set); }
        public double GetToolLength(int ws_id, out int value_set) { return Tooling.Get(ws_id, "functional_length", out value_set); }
        public double GetToolFunctionalLength(int tool_id, out int value_set) { return Tooling.Get(tool_id, "functional_length", out value_set); }
        public double GetToolOverallAssemblyLength(int tl_id, out int value_set) { return Tooling.Get(tl_id, "overall_assembly_length", out value_set); }
        public double GetToolCuttingEdgeAngle(int tool_id, out int value_set) { return Tooling.Get(tool_id, "cutting_edge_angle", out value_set); }
        public double GetToolTipAngle(int ws_id, out int value_set) { return Tooling.Get(ws_id, "tip_angle", out value_set); }
        public int GetToolFluteNumber(int tool_id, out int value_set) { return (int)Tooling.Get(tool_id, "flute_count", out value_set); }
        public double GetToolFluteLength(int tool_id, out int value_set) { return Tooling.Get(tool_id, "flute_length", out value_set); }
        public string GetToolHandOfCut(int tool_id, out int value_set) { return Tooling.GetString(tool_id, "hand_of_cut", out value_set); }
        public string GetToolMaterial(int ws_id, out int value_set) { return Tooling.GetString(ws_id, "material", out value_set); }
        public string GetToolMaterialStandard(int tool_id, out int value_set) { return Tooling.GetString(tool_id, "material_standard", out value_set); }
        public int GetToolCoolantThroughTool(int tool_id, out int value_set) { return (int)Tooling.Get(tool_id, "coolant_through_tool", out value_set); }
        public double GetToolExpectedLife(int ws_id, out int value_set) { return Tooling.Get(ws_id, "expected_life", out value_set); }
        public double GetToolThreadPitch(int tool_id, out int value_set) { return Tooling.Get(tool_id, "thread_pitch", out value_set); }
        public double GetToolThreadSize(int tool_id, out int value_set) { return Tooling.Get(tool_id, "thread_size", out value_set); }
        public double GetToolThreadTaperCount(int tool_id, out int value_set) { return Tooling.Get(tool_id, "thread_taper_count", out value_set); }
        public string GetToolThreadFormType(int tool_id, out int value_set) { return Tooling.GetString(tool_id, "thread_form_type", out value_set); }
        public double GetToolRecommendedFeed(int tool_id, out int value_set) { return Tooling.Get(tool_id, "recommended_feed", out value_set); }
        public double GetToolRecommendedSpeed(int tool_id, out int value_set) { return Tooling.Get(tool_id, "recommended_speed", out value_set); }
        public string GetToolRecommendedFeedUnit(int tool_id, out int value_set) { Tooling.Get(tool_id, "recommended_feed", out value_set); return value_set != 0 ? Technology.FeedUnit : ""; }
        public string GetToolRecommendedSpeedUnit(int tool_id, out int value_set) { Tooling.Get(tool_id, "recommended_speed", out value_set); return value_set != 0 ? "rpm" : ""; }

        public double GetToolCurrentDiameter(int tl_id, out int nominal_set, out int current_set, out double nominal_value)
        {
            return Tooling.GetCurrent(tl_id, "diameter", "current_diameter", out nominal_set, out current_set, out nominal_value);
        }
        public double GetToolCurrentCornerRadius(int tl_id, out int nominal_set, out int current_set, out double nominal_value)
        {
            return Tooling.GetCurrent(tl_id, "corner_radius", "current_corner_radius", out nominal_set, out current_set, out nominal_value);
        }
        public double GetToolCurrentLength(int tl_id, out int nominal_set, out int current_set, out double nominal_value)
        {
            return Tooling.GetCurrent(tl_id, "functional_length", "current_length", out nominal_set, out current_set, out nominal_value);
        }

        public int GetToolISO13399NumericAttributeCount(int tool_id, string directory) { return Tooling.Attributes(tool_id, directory, true).Count; }
        public int GetToolISO13399StringAttributeCount(int tool_id, string directory) { return Tooling.Attributes(tool_id, directory, false).Count; }
        public string GetToolISO13399NumericAttributeNext(int tool_id, int index, string directory, out string value, out string type)
        {
            var a = Tooling.Attributes(tool_id, directory, true).ElementAtOrDefault(index);
            value = a.Value ?? "";
            type = "";
            return a.Key ?? "";
        }
        public string GetToolISO13399StringAttributeNext(int tool_id, int index, string directory, out string value)
        {
            var a = Tooling.Attributes(tool_id, directory, false).ElementAtOrDefault(index);
            value = a.Value ?? "";
            return a.Key ?? "";
        }
    }

    public partial class ProcessClass
    {
        public void SetToolDiameter(int tl_id, double diameter) { Tooling.Set(tl_id, "diameter", diameter); }
        public void SetToolCornerRadius(int tl_id, double radius) { Tooling.Set(tl_id, "corner_radius", radius); }
        public void SetToolLength(int tl_id, double length) { Tooling.Set(tl_id, "functional_length", length); }
        public void SetToolCurrentDiameter(int tl_id, double current_diameter) { Tooling.Set(tl_id, "current_diameter", current_diameter); }
        public void SetToolCurrentCornerRadius(int tl_id, double current_corner_radius) { Tooling.Set(tl_id, "current_corner_radius", current_corner_radius); }
        public void SetToolCurrentLength(int tl_id, double current_length) { Tooling.Set(tl_id, "current_length", current_length); }
        public void SetToolOverallAssemblyLength(int tl_id, double value) { Tooling.Set(tl_id, "overall_assembly_length", value); }
        public void SetToolCuttingEdgeAngle(int tl_id, double value) { Tooling.Set(tl_id, "cutting_edge_angle", value); }
        public void SetToolTipAngle(int tl_id, double value) { Tooling.Set(tl_id, "tip_angle", value); }
        public void SetToolFluteCount(int tl_id, int flute_count) { Tooling.Set(tl_id, "flute_count", flute_count); }
        public void SetToolFluteLength(int tl_id, double value) { Tooling.Set(tl_id, "flute_length", value); }
        public void SetToolHandOfCut(int tl_id, string value) { Tooling.Set(tl_id, "hand_of_cut", value); }
        public void SetToolMaterial(int tl_id, string value) { Tooling.Set(tl_id, "material", value); }
        public void SetToolMaterialStandard(int tl_id, string value) { Tooling.Set(tl_id, "material_standard", value); }
        public void SetToolCoolantThroughTool(int tl_id, bool value) { Tooling.Set(tl_id, "coolant_through_tool", value ? 1 : 0); }
        public void SetToolExpectedLife(int tl_id, double value) { Tooling.Set(tl_id, "expected_life", value); }
        public void SetToolThreadPitch(int tl_id, double value) { Tooling.Set(tl_id, "thread_pitch", value); }
        public void SetToolThreadSize(int tl_id, double value) { Tooling.Set(tl_id, "thread_size", value); }
        public void SetToolTaperThreadCount(int tl_id, double value) { Tooling.Set(tl_id, "thread_taper_count", value); }
        public void SetToolThreadFormType(int tl_id, string value) { Tooling.Set(tl_id, "thread_form_type", value); }
        public void SetToolRecommendedFeed(int tl_id, double value) { Tooling.Set(tl_id, "recommended_feed", value); }
        public void SetToolRecommendedSpeed(int tl_id, double value) { Tooling.Set(tl_id, "recommended_speed", value); }
    }

    public partial class AptStepMakerClass
    {
        public void SetToolIdentifier(string tool_number, string identifier)
        {
            var t = Tooling.ByValue("number", tool_number);
            if (t != null) { t.Set("identifier", identifier); Store.Touch(); }
        }
        public void SetToolNumber(string old_id, string new_id)
        {
            var t = Tooling.ByValue("number", old_id);
            if (t != null) { t.Set("number", new_id); Store.Touch(); }
        }
        /// <summary>Removes every value of the tool but its number, identifier, type, shape and file.</summary>
        public void DeleteToolParameters(int tl_id)
        {
            var t = Tooling.Of(tl_id);
            if (t == null) return;
            foreach (var name in t.Values.Keys.Except(Tooling.Identity).ToList()) t.Set(name, null);
            Store.Touch();
        }
        public void SetCNCexportActualFlutes(int tl_id, int flts) { Tooling.Set(tl_id, "actual_flutes", flts); }
        public int GetCNCexportActualFlutes(int tl_id) { var t = Tooling.Of(tl_id); return t == null ? 0 : t.GetInt("actual_flutes"); }
        public void LoadISO13399Data(string directory) { Tooling.Load(directory); }
        public void SaveISO13399Data(string out_directory) { Tooling.Save(out_directory); }
    }

    public partial class ToleranceClass
    {
        public double GetToolDiameterAdvice(int tool_id, out int advice_given) { return Tooling.Get(tool_id, "diameter_advice", out advice_given); }
        public double GetToolLengthAdvice(int tool_id, out int advice_given) { return Tooling.Get(tool_id, "length_advice", out advice_given); }
        public double GetToolRadiusAdvice(int tool_id, out int advice_given) { return Tooling.Get(tool_id, "corner_radius_advice", out advice_given); }
        public string GetToolDiameterAdviceStatus(int tool_id) { return Tooling.GetString(tool_id, "diameter_advice_status"); }
        public string GetToolLengthAdviceStatus(int tool_id) { return Tooling.GetString(tool_id, "length_advice_status"); }
        public string GetToolRadiusAdviceStatus(int tool_id) { return Tooling.GetString(tool_id, "corner_radius_advice_status"); }
        /// <summary>Clears the tools' current values and advice.</summary>
        public void ResetTool() { Tooling.Reset(); }
        /// <summary>Makes each advised value the tool's current value.</summary>
        public void TakeToolAdvice() { Tooling.TakeAdvice(); }
    }
}
