// Stand-in for the library's 3D view control (the GeomViewClass that AxGeomView hosts). Part of
// the stand-in classes of stubs/STEPNCLib; the host is stubs/AxHost/AxHost.cs.
//
// It draws no 3D. The host paints one labelled tile per face of the workpieces on show (Tiles),
// and a left click on a tile in a pick mode raises PickFace with the face id or PickShape with the
// face's WORKPIECE id through the event sink (Pick); a click on no tile raises the event with 0.
// The tool moves along the TOOLPATH points of the active workingstep: t is the index along the
// points of its toolpaths taken in order (fractional between two points), GetMaxT the number of
// segments between them. A toolpath's first point is left out where it is the point the toolpath
// before it ended at. A segment belongs to the toolpath of its end point; the current toolpath is
// that of the segment the tool is on (at a point, of the one leaving it), its parameter t less the
// index of that toolpath's first point (the shared one, where left out).
// The cross section at the tool: its stored parameters are the line of the active workingstep's
// cross-section data (ReadCrossSectionData, see Toolpaths.cs) for the current point, the lines
// taken in the order of the points: "name rcmax acmax x y rdmax rdavg rdoffset" (commas, spaces or
// tabs between fields, numbers with a decimal point). The parameters the view calculates and its
// picture of the section are geometry it does not compute: "", zeros and no bitmap (0).
// What it shows, colours and makes transparent, the selection, zoom, view, tool position, machine
// axes and workpiece offset are state the view keeps; the design it reads from Store.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace STEPNCLib.StandIn
{
    public partial class GeomViewClass
    {
        public const int PickShapeMode = 82, PickSolidMode = 50, PickFaceMode = 146, PickEdgeMode = 274;
        private const int TileColor = 0xC0C0C0;

        private static readonly string[] Modes = { "default" };
        private static readonly string[] ModeDescriptions = { "Default 3-axis machine" };
        private static readonly string[] AxisNames = { "X", "Y", "Z" };

        /// <summary>Set by the host: asks it to paint again.</summary>
        public Action Repaint;

        public sealed class Tile
        {
            public int Face, Workpiece, X, Y, Width, Height, Rgb;
            public string Label;
            public bool Transparent, Selected;
        }

        private sealed class PathPoint { public int Toolpath, Start; public Vec P; }

        private sealed class ProductPoint { public int Id, Product, Rgb; public Vec P; }

        private bool loaded;
        private bool productsShown = true;
        private readonly Dictionary<int, bool> shown = new Dictionary<int, bool>();
        private readonly Dictionary<int, bool> transparent = new Dictionary<int, bool>();
        private readonly Dictionary<int, int> colors = new Dictionary<int, int>();
        private readonly List<ProductPoint> productPoints = new List<ProductPoint>();
        private readonly HashSet<int> toolpathsShown = new HashSet<int>();
        private int selected, toolMode, displayMode, activeTechnology;
        private bool annotations = true;
        private double zoomValue = 1;
        private int mouseMode, perspectiveValue;
        private Vec center, xAxis = new Vec(1, 0, 0), yAxis = new Vec(0, 1, 0);
        private string machineMode = "default";
        private Vec offset;
        private readonly double[] axes = new double[3];

        private int workingstep;
        private double t;
        private List<PathPoint> path = new List<PathPoint>();
        private Vec position;

        private void Changed() { if (Repaint != null) Repaint(); }

        public double zoom { get { return zoomValue; } set { zoomValue = value; Changed(); } }
        public int mouse_mode { get { return mouseMode; } set { mouseMode = value; } }
        public int perspective { get { return perspectiveValue; } set { perspectiveValue = value; Changed(); } }

        // Design and display ------------------------------------------------------------------

        public void LoadSTEPFile(string filename)
        {
            loaded = true;
            workingstep = 0;
            ResetDisplay();
            if (Sink != null) Sink.NotifyMessage("Loaded " + filename);
        }

        public void Reload() { ResetDisplay(); }

        public void Reset()
        {
            loaded = false;
            workingstep = 0;
            ResetDisplay();
        }

        private void ResetDisplay()
        {
            productsShown = true;
            shown.Clear();
            transparent.Clear();
            colors.Clear();
            productPoints.Clear();
            toolpathsShown.Clear();
            selected = 0;
            LoadPath();
        }

        public void DisplayInstance(int eid, int display) { shown[eid] = display != 0; Changed(); }
        public void HideAllProducts() { productsShown = false; shown.Clear(); Changed(); }
        public void ShowAll() { productsShown = true; shown.Clear(); Changed(); }
        public void HideSelected() { if (selected != 0) DisplayInstance(selected, 0); }
        public void DisplayTransparent(int eid, int display) { transparent[eid] = display != 0; Changed(); }
        public void TransparentSelected() { if (selected != 0) DisplayTransparent(selected, 1); }
        public void DefaultTransparent(int eid, int recursive) { foreach (var id in Below(eid, recursive)) transparent.Remove(id); Changed(); }
        public void DefaultTransparentAll() { transparent.Clear(); Changed(); }
        public void ColorInstance(int eid, int rgb) { colors[eid] = rgb & 0xFFFFFF; Changed(); }
        public void DefaultColor(int eid, int recursive) { foreach (var id in Below(eid, recursive)) colors.Remove(id); Changed(); }
        public void ClearSelection() { selected = 0; Changed(); }
        public void DisplayAllAnnotations(int display) { annotations = display != 0; Changed(); }
        public void SetDisplayMode(int mode) { displayMode = mode; }
        public void SetToolMode(int mode) { toolMode = mode; }

        public void DisplayProductPoint(int eid, int productid, double x, double y, double z, int rgb)
        {
            productPoints.Add(new ProductPoint { Id = eid, Product = productid, P = new Vec(x, y, z), Rgb = rgb & 0xFFFFFF });
        }

        /// <summary>The entity and, when recursive, every entity below it.</summary>
        private static IEnumerable<int> Below(int eid, int recursive)
        {
            yield return eid;
            var e = Store.Get(eid);
            if (recursive == 0 || e == null) yield break;
            foreach (var c in e.Children)
                foreach (var id in Below(c, recursive)) yield return id;
        }

        private bool Shown(int id, bool product)
        {
            bool v;
            return shown.TryGetValue(id, out v) ? v : !product || productsShown;
        }

        private T Lookup<T>(Dictionary<int, T> map, T none, params int[] ids)
        {
            T v;
            foreach (var id in ids) if (map.TryGetValue(id, out v)) return v;
            return none;
        }

        /// <summary>The tiles of the faces on show, laid out in a grid over the host's client area, scaled by the zoom.</summary>
        public List<Tile> Tiles(int width, int height)
        {
            var tiles = new List<Tile>();
            if (!loaded || Store.Design == null) return tiles;
            foreach (var wp in Workpieces.All.Where(w => Shown(w.Id, true)))
                foreach (var shape in wp.Children.Select(Store.Get).Where(s => s != null && s.Type == "SHAPE" && Shown(s.Id, false)))
                    foreach (var face in shape.Children.Select(Store.Get).Where(f => f != null && f.Type == "ADVANCED_FACE" && Shown(f.Id, false)))
                        tiles.Add(new Tile
                        {
                            Face = face.Id,
                            Workpiece = wp.Id,
                            Label = "#" + face.Id,
                            Rgb = Lookup(colors, TileColor, face.Id, shape.Id, wp.Id),
                            Transparent = Lookup(transparent, false, face.Id, shape.Id, wp.Id),
                            Selected = selected == face.Id || selected == wp.Id
                        });
            if (tiles.Count == 0) return tiles;
            int cols = (int)Math.Ceiling(Math.Sqrt(tiles.Count)), rows = (tiles.Count + cols - 1) / cols;
            double w = width * zoomValue / cols, h = height * zoomValue / rows;
            double x0 = (width - w * cols) / 2, y0 = (height - h * rows) / 2;
            for (int i = 0; i < tiles.Count; i++)
            {
                tiles[i].X = (int)(x0 + i % cols * w) + 2;
                tiles[i].Y = (int)(y0 + i / cols * h) + 2;
                tiles[i].Width = Math.Max(1, (int)w - 4);
                tiles[i].Height = Math.Max(1, (int)h - 4);
            }
            return tiles;
        }

        /// <summary>A left click at (x, y) of the host's client area: in a pick mode it selects and raises the pick event.</summary>
        public void Pick(int x, int y, int width, int height)
        {
            bool face = mouseMode == PickFaceMode, shape = mouseMode == PickShapeMode || mouseMode == PickSolidMode, edge = mouseMode == PickEdgeMode;
            if (!face && !shape && !edge) return;
            var tile = edge ? null : Tiles(width, height).FirstOrDefault(o => x >= o.X && x < o.X + o.Width && y >= o.Y && y < o.Y + o.Height);
            Vec p = new Vec(), n;
            if (tile != null) Workpieces.FacePlane(tile.Face, out p, out n);
            selected = tile == null ? 0 : face ? tile.Face : tile.Workpiece;
            Changed();
            if (Sink == null) return;
            if (face) Sink.PickFace(selected, p.X, p.Y, p.Z);
            else if (shape) Sink.PickShape(selected, p.X, p.Y, p.Z);
            else Sink.PickEdge(0, 0, 0, 0);
        }

        public void RButtonDown(int x, int y, int keys) { if (Sink != null) Sink.RButtonDown(x, y, keys); }

        // View -------------------------------------------------------------------------------

        /// <summary>The extent of the workpieces' shapes (through their placements) and of all toolpath points.</summary>
        private bool ModelBox(out Vec min, out Vec max)
        {
            var pts = new List<Vec>();
            foreach (var wp in Workpieces.All)
            {
                double x, y, z, l, w, h;
                if (Workpieces.Box(wp.Id, out x, out y, out z, out l, out w, out h) == 0) continue;
                var p = Workpieces.Placement(wp);
                for (int c = 0; c < 8; c++) pts.Add(p.Point(new Vec(x + (c & 1) * l, y + (c >> 1 & 1) * w, z + (c >> 2 & 1) * h)));
            }
            if (Store.Design != null)
                foreach (var tp in Store.Design.OfType("TOOLPATH")) pts.AddRange(Points(tp));
            min = max = new Vec();
            if (pts.Count == 0) return false;
            min = new Vec(pts.Min(v => v.X), pts.Min(v => v.Y), pts.Min(v => v.Z));
            max = new Vec(pts.Max(v => v.X), pts.Max(v => v.Y), pts.Max(v => v.Z));
            return true;
        }

        public void ZoomAll()
        {
            Vec min, max;
            if (ModelBox(out min, out max)) center = (min + max) * 0.5;
            zoom = 1;
        }

        public void CenterToolPosition() { center = position; Changed(); }

        /// <summary>Keeps the centre, the x and y axes of the screen in the model and the zoom it is given.</summary>
        public void SetView(ref double ctr_x, ref double ctr_y, ref double ctr_z, ref double xax_i, ref double xax_j, ref double xax_k, ref double yax_i, ref double yax_j, ref double yax_k, ref double zoom)
        {
            center = new Vec(ctr_x, ctr_y, ctr_z);
            xAxis = new Vec(xax_i, xax_j, xax_k);
            yAxis = new Vec(yax_i, yax_j, yax_k);
            zoomValue = zoom;
            Changed();
        }

        // Machine ----------------------------------------------------------------------------

        public void SetMachineMode(string mode) { if (Modes.Contains(mode)) machineMode = mode; }
        public string GetMachineMode() { return machineMode; }
        public int GetMachineModeCount() { return Modes.Length; }
        public string GetMachineModeItem(int idx) { return idx >= 0 && idx < Modes.Length ? Modes[idx] : ""; }
        public string GetMachineModeDescription(int idx) { return idx >= 0 && idx < Modes.Length ? ModeDescriptions[idx] : ""; }
        public string GetMachineDescription(string desc) { int i = Array.IndexOf(Modes, desc); return i < 0 ? "" : ModeDescriptions[i]; }
        public int getAxisCount() { return AxisNames.Length; }
        public string GetAxisName(int index) { return index >= 0 && index < AxisNames.Length ? AxisNames[index] : ""; }
        public double GetAxisValue(int index) { return index >= 0 && index < axes.Length ? axes[index] : 0; }
        public void SetAxisValue(int index, double value) { if (index >= 0 && index < axes.Length) { axes[index] = value; Changed(); } }

        /// <summary>The axes travel over the model's extent, moved by the workpiece offset.</summary>
        public double getAxisMin(int index) { Vec min, max; ModelBox(out min, out max); return Component(min + offset, index); }
        public double GetAxisMax(int index) { Vec min, max; ModelBox(out min, out max); return Component(max + offset, index); }

        private static double Component(Vec v, int index) { return index == 0 ? v.X : index == 1 ? v.Y : index == 2 ? v.Z : 0; }

        /// <summary>The offset and, as size, the largest extent of the model.</summary>
        public void GetWorkpieceOffset(out double x, out double y, out double z, out double size)
        {
            Vec min, max;
            ModelBox(out min, out max);
            var d = max - min;
            x = offset.X; y = offset.Y; z = offset.Z;
            size = Math.Max(d.X, Math.Max(d.Y, d.Z));
        }

        public void SetWorkpieceOffset(double x, double y, double z) { offset = new Vec(x, y, z); SetAxes(); }

        private void SetAxes()
        {
            var a = position + offset;
            axes[0] = a.X; axes[1] = a.Y; axes[2] = a.Z;
            Changed();
        }

        // Tool -------------------------------------------------------------------------------

        private static IEnumerable<Vec> Points(Entity toolpath) { return Toolpaths.Points(toolpath).Select(v => new Vec(v[0], v[1], v[2])); }

        /// <summary>Reads the points of the active workingstep's toolpaths again and keeps t within them.</summary>
        private void LoadPath()
        {
            path = new List<PathPoint>();
            foreach (var tp in Toolpaths.Of(workingstep))
            {
                var pts = Points(tp).ToList();
                int start = path.Count;
                // A toolpath begins where the one before it ended: that point is not repeated,
                // so that every step moves the tool.
                if (pts.Count > 0 && start > 0 && (pts[0] - path[start - 1].P).IsZero) { pts.RemoveAt(0); start--; }
                path.AddRange(pts.Select(p => new PathPoint { Toolpath = tp.Id, Start = start, P = p }));
            }
            MoveTo(t, false);
        }

        private int Segments { get { return Math.Max(0, path.Count - 1); } }

        private void MoveTo(double nt, bool raise)
        {
            t = path.Count == 0 ? 0 : Math.Max(0, Math.Min(Segments, nt));
            if (path.Count > 0)
            {
                int i = (int)Math.Floor(t);
                position = i >= Segments ? path[Segments].P : path[i].P + (path[i + 1].P - path[i].P) * (t - i);
            }
            SetAxes();
            if (raise && Sink != null) Sink.ToolMoved();
        }

        /// <summary>The end point of the segment the tool is on, or leaves when at a point: its toolpath is the current one.</summary>
        private PathPoint Current { get { return path.Count == 0 ? null : path[Math.Min((int)Math.Floor(t) + 1, Segments)]; } }

        public void SetActiveWorkingStep(int eid)
        {
            workingstep = Structure.Is(eid, "MACHINING_WORKINGSTEP", "WORKPIECE_PROBING") ? eid : 0;
            t = 0;
            LoadPath();
        }

        public void InvalidateToolpaths() { LoadPath(); }
        public void DisplayToolpath(int eid) { toolpathsShown.Add(eid); Changed(); }
        public void HideToolpaths() { toolpathsShown.Clear(); Changed(); }
        public void SetActiveTechnology(int eid) { activeTechnology = eid; Changed(); }

        public int MoveToolFwd()
        {
            if (t >= Segments) return 0;
            MoveTo(Math.Floor(t) + 1, true);
            return 1;
        }

        public int MoveToolRev()
        {
            if (t <= 0) return 0;
            MoveTo(Math.Ceiling(t) - 1, true);
            return 1;
        }

        public void SetT(double val) { MoveTo(val, true); }
        public double GetMaxT() { return Segments; }
        public double GetCurrentX() { return position.X; }
        public double GetCurrentY() { return position.Y; }
        public double GetCurrentZ() { return position.Z; }
        public int GetCurrentToolpath() { var c = Current; return c == null ? 0 : c.Toolpath; }
        public double GetCurrentToolpathParam() { var c = Current; return c == null ? 0 : t - c.Start; }

        public void GetCurrentCrossSectionParams(out string name, out double rcmax, out double axmax, out double x, out double y, out double rdmax, out double rdavg, out double rdoffset)
        {
            var ws = Store.Get(workingstep);
            var lines = (ws == null ? "" : ws.Get("cross_section")).Split('\n').Where(l => l.Trim() != "").ToList();
            int i = (int)Math.Floor(t);
            var f = path.Count == 0 || i >= lines.Count ? new string[0] : lines[i].Split(new[] { ',', ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries);
            var v = new double[7];
            bool ok = f.Length == 8;
            for (int n = 0; ok && n < 7; n++) ok = double.TryParse(f[n + 1], NumberStyles.Float, CultureInfo.InvariantCulture, out v[n]);
            if (!ok) v = new double[7];
            name = ok ? f[0] : "";
            rcmax = v[0]; axmax = v[1]; x = v[2]; y = v[3]; rdmax = v[4]; rdavg = v[5]; rdoffset = v[6];
        }

        public void GetCurrentCrossSectionCalcParams(out string name, out double admax, out double rdmax, out double xmaxofs, out double ymaxofs, out double csa, out double xcgofs, out double ycgofs)
        {
            name = "";
            admax = rdmax = xmaxofs = ymaxofs = csa = xcgofs = ycgofs = 0;
        }

        public System.UInt32 GetCurrentCrossSection(int width, int height) { return 0; }

        /// <summary>The number of workpieces, rawpieces and fixtures on show whose box (through its placement) holds the tool position; 0 is no contact.</summary>
        public int GetCurrentContactState()
        {
            int count = 0;
            foreach (var wp in Workpieces.All.Where(w => w.Get("type") != "tool" && Shown(w.Id, true)))
            {
                double x, y, z, l, w, h;
                var p = Workpieces.Placement(wp).Inverse().Point(position);
                if (Workpieces.Box(wp.Id, out x, out y, out z, out l, out w, out h) != 0
                    && p.X >= x && p.X <= x + l && p.Y >= y && p.Y <= y + w && p.Z >= z && p.Z <= z + h) count++;
            }
            return count;
        }

        public void GetCurrentPos(out int ws, out double t, out double x, out double y, out double z, out double i, out double j, out double k, out double feed, out double @override, out double speed)
        {
            ws = workingstep;
            t = this.t;
            x = position.X; y = position.Y; z = position.Z;
            i = 0; j = 0; k = 1;
            feed = Rate("feed");
            @override = 1;
            speed = Rate("speed");
        }

        /// <summary>The current toolpath's feed or speed, else that of its technology.</summary>
        private double Rate(string name)
        {
            var tp = Store.Get(GetCurrentToolpath());
            if (tp == null) return 0;
            if (tp.Has(name)) return tp.GetDouble(name);
            var tech = Store.Get(tp.GetInt("technology"));
            return tech == null ? 0 : tech.GetDouble(name);
        }

        /// <summary>The position and tool axis through the setups of the workplans that hold the workingstep, innermost first.</summary>
        public void GetCurrentPosSetup(ref double x, ref double y, ref double z, ref double i, ref double j, ref double k)
        {
            var p = position;
            var d = new Vec(0, 0, 1);
            for (var e = Store.Design == null ? null : Store.Design.ParentOf(workingstep); e != null; e = Store.Design.ParentOf(e.Id))
            {
                if (!e.Has("setup")) continue;
                var s = Frame.Parse(e.Get("setup"));
                p = s.Point(p);
                d = s.Dir(d);
            }
            x = p.X; y = p.Y; z = p.Z;
            i = d.X; j = d.Y; k = d.Z;
        }
    }
}
