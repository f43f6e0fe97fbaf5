// Stand-in for the machining library: NC code in and out. Part of the stand-in classes of
// stubs/STEPNCLib; the toolpaths these read and write are described in Toolpaths.cs.
//
// In: APT/CL files (GOTO/x,y,z, GODLTA, RAPID, FEDRAT, SPINDL, LOADTL or LOAD/TOOL, UNITS) and
// G-code of Fanuc, Haas and Siemens (G0 G1 G2 G3 with X Y Z, F, S with M3 M4 M5, T with M6,
// G90/G91, G20/G21 or Siemens G70/G71; arcs are read as straight moves to their end point).
// Spindle speeds keep the program's sign both ways: negative is clockwise (M3, SPINDL/..,CLW),
// positive counter-clockwise (M4, SPINDL/..,CCLW).
// Each import adds to the main workplan a workplan named after the file, with one workingstep per
// tool change. A tool change's workingstep takes its name from a comment-only line just before
// it, its tool's identifier from a comment on the tool change itself. ReplaceMax5APTclfile puts
// all the moves of its file into the given workingstep instead, in place of its toolpaths.
//
// Out: ExportCNC writes the enabled executables of the main workplan in program order (a
// selective gives its first enabled executable) in one of five families of styles:
//     fanuc haas okuma mdsi esab            G0/G1 X Y Z F, T.. M6, S.. M3, comments "(...)"
//     siemens siemens810 siemens_traori     the same with T.. D1 M6 and comments "; ..."
//     heidenhain heidenhain_ac heidenhain_bc  L X+.. FMAX / F.., TOOL CALL n Z S.. (M3 or M4 on the next L)
//     apt                                   GOTO/x,y,z, RAPID, FEDRAT/f, LOADTL/n, $$ comments
//     dmis dmis_manual                      GOTO/x,y,z
// Styles may be written with '-' for '_'; other (custom) names are refused. Comment levels:
// 1 program and tools, 2 also workplans and workingsteps, 3 and up also toolpaths.
//
// Creation script (ImportUsingConfiguration reads, ExportConfiguration writes):
//     <script design="stepnc file" directory="dir">
//       <tool number="1" identifier="T1"/>
//       <workplan name=""> <workingstep name="" tool="1"/> <selective name="">...</selective>
//         <function type="PROGRAM_STOP|OPTIONAL_STOP|RETURN_HOME|DISPLAY_MESSAGE|EXTENDED_NC_FUNCTION" name="" text=""/>
//       </workplan>
//     </script>
// The executables directly under <script> go at the end of the main workplan; tools are found
// by number, or made.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace STEPNCLib.StandIn
{
    internal static class NcRead
    {
        private static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        // APT/CL ----------------------------------------------------------------------------

        public sealed class Statement { public string Major = "", Comment = ""; public List<string> Args = new List<string>(); }

        /// <summary>The statements of an APT/CL file: "$$" starts a comment, a line ending in "$" goes on.</summary>
        public static IEnumerable<Statement> AptStatements(string file)
        {
            var code = new StringBuilder();
            var comment = "";
            foreach (var raw in File.ReadAllLines(file))
            {
                var line = raw;
                int cc = line.IndexOf("$$", StringComparison.Ordinal);
                if (cc >= 0) { comment = line.Substring(cc + 2).Trim(); line = line.Substring(0, cc); }
                line = line.Trim();
                if (line.EndsWith("$")) { code.Append(line, 0, line.Length - 1).Append(' '); continue; }
                code.Append(line);
                var text = code.ToString().Trim().ToUpperInvariant();
                code.Clear();
                var st = new Statement { Comment = comment };
                comment = "";
                int slash = text.IndexOf('/');
                if (slash >= 0)
                {
                    st.Major = text.Substring(0, slash).Trim();
                    st.Args = text.Substring(slash + 1).Split(',').Select(a => a.Trim()).ToList();
                }
                else
                {
                    var words = text.Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries);
                    st.Major = words.Length == 0 ? "" : words[0];
                    st.Args = words.Skip(1).ToList();
                }
                if (st.Major != "" || st.Comment != "") yield return st;
            }
        }

        public static void Apt(string file, PathBuilder b)
        {
            bool rapid = false;
            string lastComment = "";
            foreach (var st in AptStatements(file))
            {
                if (st.Major == "") { lastComment = st.Comment; continue; }
                var nums = st.Args.Select(a => { double d; return double.TryParse(a, NumberStyles.Float, Inv, out d) ? (double?)d : null; })
                    .Where(d => d.HasValue).Select(d => d.Value).ToList();
                switch (st.Major)
                {
                    case "UNITS": b.Units(st.Args.Count > 0 && st.Args[0].StartsWith("IN")); break;
                    case "LOADTL": if (nums.Count > 0) b.Tool((int)nums[0], st.Comment, lastComment); break;
                    case "LOAD": if (st.Args.Contains("TOOL") && nums.Count > 0) b.Tool((int)nums[0], st.Comment, lastComment); break;
                    case "FEDRAT": if (nums.Count > 0) b.Feed = nums[0] * b.Scale; break;
                    case "SPINDL":
                        if (st.Args.Contains("OFF")) b.Speed = 0;
                        else if (nums.Count > 0) b.Speed = st.Args.Contains("CCLW") ? nums[0] : -nums[0];
                        break;
                    case "RAPID": rapid = true; break;
                    case "GOTO":
                    case "GODLTA":
                        if (nums.Count < 3) break;
                        var p = st.Major == "GOTO" ? new double[3] : b.Pos;
                        b.Move(p[0] + nums[0] * b.Scale, p[1] + nums[1] * b.Scale, p[2] + nums[2] * b.Scale, rapid);
                        rapid = false;
                        break;
                }
                lastComment = "";
            }
            b.Finish();
        }

        // G-code ----------------------------------------------------------------------------

        public sealed class Block { public List<KeyValuePair<char, double>> Words = new List<KeyValuePair<char, double>>(); public string Comment = ""; }

        private static readonly Regex Comments = new Regex(@"\(([^)]*)\)");
        private static readonly Regex Word = new Regex(@"([A-Z])\s*=?\s*([+-]?(?:\d+\.?\d*|\.\d+))");

        /// <summary>A line of G-code: its address words but block and program numbers, and its comments "(...)" or after ';'.</summary>
        public static Block GBlock(string line)
        {
            var b = new Block();
            var comments = Comments.Matches(line).Cast<Match>().Select(m => m.Groups[1].Value.Trim()).ToList();
            line = Comments.Replace(line, " ");
            int semi = line.IndexOf(';');
            if (semi >= 0) { comments.Add(line.Substring(semi + 1).Trim()); line = line.Substring(0, semi); }
            b.Comment = string.Join(" ", comments.Where(c => c != ""));
            line = Regex.Replace(line, "\"[^\"]*\"", " ").ToUpperInvariant();
            foreach (Match m in Word.Matches(line))
                if (m.Groups[1].Value != "N" && m.Groups[1].Value != "O") b.Words.Add(new KeyValuePair<char, double>(m.Groups[1].Value[0], double.Parse(m.Groups[2].Value, Inv)));
            return b;
        }

        private static readonly int[] NonModal = { 4, 10, 28, 30, 53, 74, 92 };

        public static void GCode(string file, PathBuilder b, bool siemens)
        {
            var blocks = File.ReadAllLines(file).Select(GBlock).ToList();
            bool anyM6 = blocks.Any(bl => bl.Words.Any(w => w.Key == 'M' && w.Value == 6));
            int mode = 0, dir = 1, pending = -1;
            bool absolute = true, spindle = false;
            double s = 0;
            string lastComment = "";
            foreach (var bl in blocks)
            {
                if (bl.Words.Count == 0) { if (bl.Comment != "") lastComment = bl.Comment; continue; }
                double?[] axis = new double?[3];
                bool skip = false, m6 = false;
                int tool = -1;
                foreach (var w in bl.Words)
                {
                    double v = w.Value;
                    int n = v == Math.Floor(v) ? (int)v : -1;
                    switch (w.Key)
                    {
                        case 'G':
                            if (n >= 0 && n <= 3) mode = n;
                            else if (n >= 80 && n <= 89) mode = -1;
                            else if (n == 90) absolute = true;
                            else if (n == 91) absolute = false;
                            else if (NonModal.Contains(n)) skip = true;
                            else if (!siemens && (n == 20 || n == 21)) b.Units(n == 20);
                            else if (siemens && (n == 70 || n == 71 || n == 700 || n == 710)) b.Units(n == 70 || n == 700);
                            break;
                        case 'X': axis[0] = v; break;
                        case 'Y': axis[1] = v; break;
                        case 'Z': axis[2] = v; break;
                        case 'F': b.Feed = v * b.Scale; break;
                        case 'S': s = v; break;
                        case 'T': tool = (int)v; break;
                        case 'M':
                            if (n == 3 || n == 4) { spindle = true; dir = n == 3 ? -1 : 1; }
                            else if (n == 5) spindle = false;
                            else if (n == 6) m6 = true;
                            break;
                    }
                }
                b.Speed = spindle ? dir * s : 0;
                if (tool >= 0 && (m6 || !anyM6)) b.Tool(tool, bl.Comment, lastComment);
                else if (tool >= 0) pending = tool;
                else if (m6 && pending >= 0) b.Tool(pending, bl.Comment, lastComment);
                lastComment = "";
                if (skip || mode < 0 || !axis.Any(a => a.HasValue)) continue;
                var p = b.Pos;
                var to = Enumerable.Range(0, 3).Select(k => axis[k].HasValue ? (absolute ? 0 : p[k]) + axis[k].Value * b.Scale : p[k]).ToArray();
                b.Move(to[0], to[1], to[2], mode == 0);
            }
            b.Finish();
        }
    }

    /// <summary>Writes the program as NC code in one style, with the export options set on the maker.</summary>
    internal sealed class NcWriter
    {
        public static string Units = "asis";
        public static int Digits = 4, Offset = -1, CommentLevel;
        public static bool Stops, BlockNumbers, Tcp = true;

        private enum Family { Fanuc, Siemens, Heidenhain, Apt, Dmis }

        private readonly string style, name;
        private readonly Family family;
        private readonly StringBuilder sb = new StringBuilder();
        private readonly double scale;
        private readonly bool inch;
        private int line;
        private double[] pos = Toolpaths.StartPoint;
        private int tool = -1;
        private double feed = double.NaN, speed;
        private string spindleOn = "";   // Heidenhain: the M3/M4 of a TOOL CALL, written on the next move

        public NcWriter(string style, string file)
        {
            this.style = (style ?? "").Trim().ToLowerInvariant().Replace('-', '_');
            name = Path.GetFileNameWithoutExtension(file);
            switch (this.style)
            {
                case "fanuc": case "haas": case "okuma": case "mdsi": case "esab": family = Family.Fanuc; break;
                case "siemens": case "siemens810": case "siemens_810": case "siemens_traori": family = Family.Siemens; break;
                case "heidenhain": case "heidenhain_ac": case "heidenhain_bc": family = Family.Heidenhain; break;
                case "apt": family = Family.Apt; break;
                case "dmis": case "dmis_manual": family = Family.Dmis; break;
                default: throw new ArgumentException("unknown NC code style: " + style);
            }
            bool projectInch = Structure.Project.Get("units") != "mm";
            inch = Units == "inch" || (Units != "millimeter" && projectInch);
            scale = inch == projectInch ? 1 : inch ? 1 / 25.4 : 25.4;
        }

        public string Write()
        {
            var project = Structure.Project;
            switch (family)
            {
                case Family.Fanuc: sb.Append("%\n"); break;
                case Family.Heidenhain: Line("BEGIN PGM " + name + (inch ? " INCH" : " MM")); break;
                case Family.Apt: Line("PARTNO/" + project.Get("name")); break;
                case Family.Dmis: Line("DMISMN/'" + project.Get("name") + "',05.0"); break;
            }
            if (CommentLevel >= 1) Comment(project.Get("name"));
            switch (family)
            {
                case Family.Fanuc: Line(inch ? "G20" : "G21"); Line("G90"); break;
                case Family.Siemens: Line(inch ? "G70" : "G71"); Line("G90"); break;
                case Family.Apt: Line(inch ? "UNITS/INCHES" : "UNITS/MM"); break;
                case Family.Dmis: Line(inch ? "UNITS/INCH,ANGDEG" : "UNITS/MM,ANGDEG"); Line(style == "dmis_manual" ? "MODE/MAN" : "MODE/AUTO,PROG,MAN"); break;
            }
            if (Offset >= 0)
            {
                if (family == Family.Fanuc) Line(Offset == 0 ? "G53" : "G" + (53 + Offset));
                if (family == Family.Siemens) Line(Offset == 0 ? "G500" : "G" + (53 + Offset));
                if (family == Family.Heidenhain) Line("CYCL DEF 247 DATUM SETTING Q339=+" + Offset);
            }
            if (style == "siemens_traori" && Tcp) Line("TRAORI");
            var main = Store.Get(Structure.MainWorkplan);
            if (main != null && !main.Has("disabled")) foreach (var c in main.Children) Executable(c);
            switch (family)
            {
                case Family.Fanuc: Line("M30"); sb.Append("%\n"); break;
                case Family.Siemens: if (style == "siemens_traori" && Tcp) Line("TRAFOOF"); Line("M30"); break;
                case Family.Heidenhain: Line("M30"); Line("END PGM " + name + (inch ? " INCH" : " MM")); break;
                case Family.Apt: Line("FINI"); break;
                case Family.Dmis: Line("ENDFIL"); break;
            }
            return sb.ToString();
        }

        private void Executable(int id)
        {
            var e = Store.Get(id);
            if (e == null || e.Has("disabled")) return;
            switch (e.Type)
            {
                case "WORKPLAN":
                    if (CommentLevel >= 2) Comment(e.Get("name"));
                    foreach (var c in e.Children) Executable(c);
                    break;
                case "SELECTIVE":
                    if (CommentLevel >= 2) Comment(e.Get("name"));
                    var first = e.Children.FirstOrDefault(c => Store.Get(c) != null && !Store.Get(c).Has("disabled"));
                    if (first != 0) Executable(first);
                    break;
                case "MACHINING_WORKINGSTEP":
                case "WORKPIECE_PROBING":
                    Workingstep(e);
                    break;
                case "PROGRAM_STOP": Stop(false); break;
                case "OPTIONAL_STOP": Stop(true); break;
                case "RETURN_HOME": Home(); break;
                case "DISPLAY_MESSAGE": Message(e.Get("message")); break;
                case "EXTENDED_NC_FUNCTION": Comment(e.Get("description")); break;
            }
        }

        private void Workingstep(Entity ws)
        {
            if (CommentLevel >= 2) Comment(ws.Get("name"));
            var paths = Toolpaths.Of(ws.Id).ToList();
            var t = Store.Get(ws.GetInt("tool"));
            if (t != null && t.GetInt("number") != tool)
            {
                tool = t.GetInt("number");
                var s = paths.Select(Toolpaths.Speed).FirstOrDefault(v => v != 0);
                ToolChange(tool, CommentLevel >= 1 ? t.Get("identifier") : "", s);
            }
            foreach (var p in paths)
            {
                bool rapid = Toolpaths.IsRapid(p);
                double f = Toolpaths.Feed(p) * scale, s = Toolpaths.Speed(p);
                if (CommentLevel >= 3) Comment((rapid ? "rapid" : "toolpath") + " #" + p.Id);
                if (!rapid && s != 0 && s != speed) Spindle(s);
                var pts = Toolpaths.Points(p);
                for (int i = 0; i < pts.Count; i++)
                {
                    if (i == 0 && pos != null && pts[i].SequenceEqual(pos)) continue;
                    pos = pts[i];
                    Move(rapid, pos.Select(v => v * scale).ToArray(), f);
                }
            }
            if (Stops) Stop(true);
        }

        // Per-style statements --------------------------------------------------------------

        private void Line(string text)
        {
            if (family == Family.Heidenhain) sb.Append(line++).Append(' ');
            else if (BlockNumbers && family != Family.Apt && family != Family.Dmis) sb.Append('N').Append(line += 10).Append(' ');
            sb.Append(text).Append('\n');
        }

        private string CommentText(string text)
        {
            switch (family)
            {
                case Family.Fanuc: return "(" + text.Replace('(', '[').Replace(')', ']') + ")";
                case Family.Siemens: case Family.Heidenhain: return "; " + text;
                default: return "$$ " + text;
            }
        }

        private void Comment(string text) { if (!string.IsNullOrEmpty(text)) Line(CommentText(text)); }

        private string Num(double v)
        {
            var s = (Math.Round(v, Digits) + 0.0).ToString("F" + Digits, CultureInfo.InvariantCulture);
            return family == Family.Heidenhain && !s.StartsWith("-") ? "+" + s : s;
        }

        private static string Rate(double v) { return Math.Abs(v).ToString("0.####", CultureInfo.InvariantCulture); }

        private void Move(bool rapid, double[] p, double f)
        {
            bool newFeed = !rapid && f != feed;
            if (!rapid) feed = f;
            string xyz = "X" + Num(p[0]) + " Y" + Num(p[1]) + " Z" + Num(p[2]);
            switch (family)
            {
                case Family.Fanuc:
                case Family.Siemens:
                    Line((rapid ? "G0 " : "G1 ") + xyz + (newFeed ? " F" + Rate(f) : ""));
                    break;
                case Family.Heidenhain:
                    Line("L " + xyz + (rapid ? " FMAX" : newFeed ? " F" + Rate(f) : "") + spindleOn);
                    spindleOn = "";
                    break;
                case Family.Apt:
                    if (rapid) Line("RAPID");
                    else if (newFeed) Line("FEDRAT/" + Rate(f));
                    Line("GOTO/" + Num(p[0]) + "," + Num(p[1]) + "," + Num(p[2]));
                    break;
                case Family.Dmis:
                    Line("GOTO/" + Num(p[0]) + "," + Num(p[1]) + "," + Num(p[2]));
                    break;
            }
        }

        private void ToolChange(int number, string identifier, double s)
        {
            string note = identifier == "" ? "" : " " + CommentText(identifier);
            switch (family)
            {
                case Family.Fanuc: Line("T" + number + " M6" + note); break;
                case Family.Siemens: Line("T" + number + " D1 M6" + note); break;
                case Family.Heidenhain:
                    Line("TOOL CALL " + number + " Z" + (s != 0 ? " S" + Rate(s) : "") + note);
                    speed = s;
                    spindleOn = s == 0 ? "" : s < 0 ? " M3" : " M4";
                    return;
                case Family.Apt: Line("LOADTL/" + number + note); break;
                case Family.Dmis: if (CommentLevel >= 1) Comment("T" + number + (identifier == "" ? "" : " " + identifier)); break;
            }
            if (s != 0) Spindle(s);
        }

        private void Spindle(double s)
        {
            speed = s;
            switch (family)
            {
                case Family.Fanuc: case Family.Siemens: Line("S" + Rate(s) + (s < 0 ? " M3" : " M4")); break;
                case Family.Heidenhain: Line("TOOL CALL Z S" + Rate(s)); break;
                case Family.Apt: Line("SPINDL/" + Rate(s) + (s < 0 ? ",CLW" : ",CCLW")); break;
            }
        }

        private void Stop(bool optional)
        {
            switch (family)
            {
                case Family.Fanuc: case Family.Siemens: Line(optional ? "M01" : "M00"); break;
                case Family.Heidenhain: Line(optional ? "M1" : "M0"); break;
                case Family.Apt: Line(optional ? "OPSTOP" : "STOP"); break;
                case Family.Dmis: Line("PAUSE"); break;
            }
        }

        private void Home()
        {
            pos = null;
            switch (family)
            {
                case Family.Fanuc: Line("G91 G28 Z0"); Line("G90"); break;
                case Family.Siemens: Line("G74 Z1=0"); break;
                case Family.Heidenhain: Line("L Z+0 R0 FMAX M91"); break;
                case Family.Apt: Line("GOHOME"); break;
                case Family.Dmis: Comment("return home"); break;
            }
        }

        private void Message(string text)
        {
            switch (family)
            {
                case Family.Fanuc: Line("(MSG, " + text.Replace('(', '[').Replace(')', ']') + ")"); break;
                case Family.Siemens: Line("MSG(\"" + text.Replace("\"", "'") + "\")"); break;
                case Family.Heidenhain: Comment(text); break;
                case Family.Apt: Line("PPRINT " + text); break;
                case Family.Dmis: Line("TEXT/OPER,'" + text.Replace("'", "\"") + "'"); break;
            }
        }
    }

    internal static class Script
    {
        public static void Build(XElement x, Entity plan)
        {
            foreach (var c in x.Elements())
            {
                string type;
                switch (c.Name.LocalName)
                {
                    case "workplan": type = "WORKPLAN"; break;
                    case "selective": type = "SELECTIVE"; break;
                    case "workingstep": type = "MACHINING_WORKINGSTEP"; break;
                    case "function": type = (string)c.Attribute("type") ?? ""; break;
                    default: continue;
                }
                if (type != "WORKPLAN" && type != "SELECTIVE" && type != "MACHINING_WORKINGSTEP" && !Structure.Functions.Contains(type)) continue;
                var e = Store.Design.Add(type);
                e.Set("name", (string)c.Attribute("name") ?? "");
                plan.Children.Add(e.Id);
                int number;
                if (type == "MACHINING_WORKINGSTEP" && int.TryParse((string)c.Attribute("tool"), out number)) e.Set("tool", Toolpaths.Tool(number, "").Id);
                if (type == "DISPLAY_MESSAGE") e.Set("message", (string)c.Attribute("text") ?? "");
                if (type == "EXTENDED_NC_FUNCTION") e.Set("description", (string)c.Attribute("text") ?? "");
                if (Structure.Containers.Contains(type)) Build(c, e);
            }
        }

        public static XElement Element(int id)
        {
            var e = Store.Get(id);
            if (e == null) return null;
            var name = new XAttribute("name", e.Get("name"));
            switch (e.Type)
            {
                case "WORKPLAN": return new XElement("workplan", name, e.Children.Select(Element));
                case "SELECTIVE": return new XElement("selective", name, e.Children.Select(Element));
                case "MACHINING_WORKINGSTEP":
                    var tool = Store.Get(e.GetInt("tool"));
                    return new XElement("workingstep", name, tool == null ? null : new XAttribute("tool", tool.GetInt("number")));
            }
            if (!Structure.Functions.Contains(e.Type)) return null;
            var text = e.Type == "DISPLAY_MESSAGE" ? e.Get("message") : e.Type == "EXTENDED_NC_FUNCTION" ? e.Get("description") : "";
            return new XElement("function", new XAttribute("type", e.Type), name, text == "" ? null : new XAttribute("text", text));
        }
    }

    public partial class AptStepMakerClass
    {
        public void ReadCatiaAPTclfile(string filename) { NcRead.Apt(filename, new PathBuilder(filename)); }
        public void ReadCatiaAptPlateClfile(string filename) { NcRead.Apt(filename, new PathBuilder(filename)); }
        public void ReadProeAPTclfile(string filename) { NcRead.Apt(filename, new PathBuilder(filename)); }
        public void ReadUgsAPTclfile(string filename) { NcRead.Apt(filename, new PathBuilder(filename)); }

        /// <summary>Moves before the file's first tool change belong to tool tool_num.</summary>
        public void ReadMax5APTclfile(string filename, int tool_num)
        {
            var b = new PathBuilder(filename);
            b.Tool(tool_num, "", "");
            NcRead.Apt(filename, b);
        }

        public void ReplaceMax5APTclfile(string filename, int ws_id)
        {
            var ws = Store.Get(ws_id);
            if (ws != null) NcRead.Apt(filename, new PathBuilder(ws));
        }

        public void ImportFanuc(string file_name) { NcRead.GCode(file_name, new PathBuilder(file_name), false); }
        public void ImportHaas(string file_name) { NcRead.GCode(file_name, new PathBuilder(file_name), false); }
        public void ImportSiemens(string file_name) { NcRead.GCode(file_name, new PathBuilder(file_name), true); }

        public void SetCNCexportUnits(string new_unit) { NcWriter.Units = new_unit; }
        public void SetCNCexportWorkoffset(int offset_register) { NcWriter.Offset = offset_register; }
        public void SetCNCexportNumberOfDigits(int num_digits) { NcWriter.Digits = Math.Max(0, num_digits); }
        public void SetCNCexportInsertStopAfterWorkingstep(int yn) { NcWriter.Stops = yn != 0; }
        public void SetCNCexportUsingBlocknumbers(int yn) { NcWriter.BlockNumbers = yn != 0; }
        public void SetCNCexportUsingTCP(int yn) { NcWriter.Tcp = yn != 0; }
        public void SetCNCexportComments(int level) { NcWriter.CommentLevel = level; }
        // The stand-in holds no probing results, feed optimisation or trace extensions: these change nothing.
        public int SetCNCexportMatrixOn() { return 0; }
        public void SetCNCexportMatrixOff() { }
        public void SetCNCexportTraceability(int yn) { }
        public void SetCNCexportSpeedOverride(int yn) { }
        public void SetCNCexportToolOpts(int yn) { }

        public void ExportCNC(string file_name, string style)
        {
            if (Structure.Project == null) throw new InvalidOperationException("no design is open");
            File.WriteAllText(file_name, new NcWriter(style, file_name).Write());
        }

        /// <summary>Writes the design as it is; the file name and modified mark of the design stay.</summary>
        public void ExportAP238CC1(string file_name)
        {
            var d = Store.Design;
            string name = d.FileName;
            bool modified = d.Modified;
            d.SaveP21(file_name);
            d.FileName = name;
            d.Modified = modified;
        }
    }

    public partial class ToleranceClass
    {
        /// <summary>Builds the script's structure into the main workplan; returns the design file the script names.</summary>
        public string ImportUsingConfiguration(string config_file_name)
        {
            var root = XDocument.Load(config_file_name).Root;
            var main = Store.Get(Structure.MainWorkplan);
            if (main == null) throw new InvalidOperationException("no design is open");
            foreach (var t in root.Elements("tool"))
            {
                int number;
                if (int.TryParse((string)t.Attribute("number"), out number)) Toolpaths.Tool(number, (string)t.Attribute("identifier"));
            }
            Script.Build(root, main);
            Store.Touch();
            return (string)root.Attribute("design") ?? "";
        }

        public void ExportConfiguration(string config_file_name, string stepnc_file_name, string directory_name)
        {
            var main = Store.Get(Structure.MainWorkplan);
            new XDocument(new XElement("script",
                new XAttribute("design", stepnc_file_name ?? ""), new XAttribute("directory", directory_name ?? ""),
                Store.Design.OfType("CUTTING_TOOL").OrderBy(t => t.GetInt("number"))
                    .Select(t => new XElement("tool", new XAttribute("number", t.GetInt("number")), new XAttribute("identifier", t.Get("identifier")))),
                main == null ? null : main.Children.Select(Script.Element))).Save(config_file_name);
        }

        /// <summary>A plain text list of the tools, by number, with their values.</summary>
        public void ExportToolStatus(string xml_file_name)
        {
            var sb = new StringBuilder();
            foreach (var t in Store.Design.OfType("CUTTING_TOOL").OrderBy(t => t.GetInt("number")))
            {
                sb.Append("Tool ").Append(t.GetInt("number")).Append(' ').Append(t.Get("identifier")).Append('\n');
                foreach (var kv in t.Values.Where(kv => kv.Key != "number" && kv.Key != "identifier"))
                    sb.Append("    ").Append(kv.Key).Append(" = ").Append(kv.Value).Append('\n');
            }
            File.WriteAllText(xml_file_name, sb.ToString());
        }
    }
}
