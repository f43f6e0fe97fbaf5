// Stand-in for the machining library: workpieces, their shapes and faces read from STEP part
// files, and their placements. Part of the stand-in classes of stubs/STEPNCLib; see Store.cs.
//
// WORKPIECE: Children are its SHAPE entities.
//     "name"      the PRODUCT name in the file it came from, else the file name without extension
//     "type"      "workpiece", "fixture" or "tool" (what GetWorkpieceType reports)
//     "units"     "inch" or "mm": the file's length unit, else the project's units
//     "placement" "x y z i j k a b c": location, z axis and x axis of the workpiece in the
//                 design; an imported shape sits at "0 0 0 0 0 1 1 0 0"
// SHAPE: Children are its ADVANCED_FACE entities.
//     "file"      the STEP file it came from (full path)
//     "box"       "xmin ymin zmin xmax ymax zmax" of the file's CARTESIAN_POINTs
// ADVANCED_FACE: "step_id" the instance id in the file, "name" its name, "plane" "x y z i j k":
//     the location of its PLANE and the face normal (the plane's axis, reversed when the face's
//     sense is .F.), in the coordinates of the shape.
// A CUTTING_TOOL's "product" holds the WORKPIECE of its shape (see Tools.cs).
//
// Placements by faces: three planar faces give a frame whose origin is the point the three
// planes meet in, whose z axis is the first face's normal, whose y axis is the second face's
// normal made orthogonal to it and whose x axis completes them (the program asks for the faces
// in the order Z, Y, X). Face planes are taken through the placement of their workpiece.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;

namespace STEPNCLib.StandIn
{
    internal struct Vec
    {
        public double X, Y, Z;
        public Vec(double x, double y, double z) { X = x; Y = y; Z = z; }
        public static Vec operator +(Vec a, Vec b) { return new Vec(a.X + b.X, a.Y + b.Y, a.Z + b.Z); }
        public static Vec operator -(Vec a, Vec b) { return new Vec(a.X - b.X, a.Y - b.Y, a.Z - b.Z); }
        public static Vec operator *(Vec a, double s) { return new Vec(a.X * s, a.Y * s, a.Z * s); }
        public double Dot(Vec b) { return X * b.X + Y * b.Y + Z * b.Z; }
        public Vec Cross(Vec b) { return new Vec(Y * b.Z - Z * b.Y, Z * b.X - X * b.Z, X * b.Y - Y * b.X); }
        public double Length { get { return Math.Sqrt(Dot(this)); } }
        public Vec Unit { get { double l = Length; return l < 1e-12 ? new Vec() : this * (1 / l); } }
        public bool IsZero { get { return Length < 1e-12; } }
    }

    /// <summary>A rigid frame: origin and unit axes, mapping its own coordinates into its parent's.</summary>
    internal struct Frame
    {
        public Vec O, X, Y, Z;

        public static readonly Frame Identity = new Frame { X = new Vec(1, 0, 0), Y = new Vec(0, 1, 0), Z = new Vec(0, 0, 1) };

        /// <summary>The frame of "x y z i j k a b c" (location, z axis, x axis); missing axes default.</summary>
        public static Frame Parse(string s)
        {
            var v = Entity.ParseNumbers(s, 9);
            var z = new Vec(v[3], v[4], v[5]).Unit;
            if (z.IsZero) z = new Vec(0, 0, 1);
            var x = new Vec(v[6], v[7], v[8]);
            x = (x - z * x.Dot(z)).Unit;
            if (x.IsZero) x = (Math.Abs(z.X) < 0.9 ? new Vec(1, 0, 0) - z * z.X : new Vec(0, 1, 0) - z * z.Y).Unit;
            return new Frame { O = new Vec(v[0], v[1], v[2]), X = x, Y = z.Cross(x), Z = z };
        }

        public override string ToString()
        {
            return Entity.FormatNumbers(new[] { O.X, O.Y, O.Z, Z.X, Z.Y, Z.Z, X.X, X.Y, X.Z });
        }

        public Vec Point(Vec p) { return O + Dir(p); }
        public Vec Dir(Vec d) { return X * d.X + Y * d.Y + Z * d.Z; }
        public Frame Then(Frame inner) { return new Frame { O = Point(inner.O), X = Dir(inner.X), Y = Dir(inner.Y), Z = Dir(inner.Z) }; }
        public Frame Inverse()
        {
            var x = new Vec(X.X, Y.X, Z.X);
            var y = new Vec(X.Y, Y.Y, Z.Y);
            var z = new Vec(X.Z, Y.Z, Z.Z);
            return new Frame { O = new Vec(-X.Dot(O), -Y.Dot(O), -Z.Dot(O)), X = x, Y = y, Z = z };
        }
    }

    internal static class Workpieces
    {
        public static readonly string[] Roles = { "tobe", "asis", "removal", "fixture" };


        public static IEnumerable<Entity> All { get { return Store.Design == null ? Enumerable.Empty<Entity>() : Store.Design.OfType("WORKPIECE"); } }

        public static Entity Get(int id) { var e = Store.Get(id); return e != null && e.Type == "WORKPIECE" ? e : null; }

        /// <summary>Reads a STEP part file into a new WORKPIECE of the type.</summary>
        public static Entity Import(string file, string type)
        {
            var text = File.ReadAllText(file);
            int data = text.IndexOf("DATA;", StringComparison.Ordinal);
            if (data < 0) throw new InvalidDataException(file + ": not an exchange structure");
            var inst = new Dictionary<int, P21.Instance>();
            foreach (var i in P21.ReadInstances(text.Substring(data + 5))) inst[i.Id] = i;

            var d = Store.Design;
            var wp = d.Add("WORKPIECE");
            var product = inst.Values.FirstOrDefault(i => i.Type == "PRODUCT" && i.Args.Count > 1 && i.Args[1] is string && (string)i.Args[1] != "");
            wp.Set("name", product != null ? (string)product.Args[1] : Path.GetFileNameWithoutExtension(file));
            wp.Set("type", type);
            wp.Set("units", Regex.IsMatch(text, @"CONVERSION_BASED_UNIT\s*\(\s*'INCH'", RegexOptions.IgnoreCase) ? "inch"
                : Regex.IsMatch(text, @"SI_UNIT\s*\(\s*\.MILLI\.\s*,\s*\.METRE\.\s*\)", RegexOptions.IgnoreCase) ? "mm"
                : Structure.Project.Get("units"));
            wp.Set("placement", Frame.Identity);

            var shape = d.Add("SHAPE");
            shape.Set("file", Path.GetFullPath(file));
            var points = inst.Values.Where(i => i.Type == "CARTESIAN_POINT").Select(i => Coordinates(i)).Where(p => p != null).ToList();
            if (points.Count > 0)
                shape.SetNumbers("box", points.Min(p => p[0]), points.Min(p => p[1]), points.Min(p => p[2]), points.Max(p => p[0]), points.Max(p => p[1]), points.Max(p => p[2]));
            foreach (var i in inst.Values.Where(i => i.Type == "ADVANCED_FACE"))
            {
                var f = d.Add("ADVANCED_FACE");
                f.Set("step_id", i.Id);
                if (i.Args.Count > 0 && i.Args[0] is string && (string)i.Args[0] != "") f.Set("name", i.Args[0]);
                var plane = i.Args.Count > 2 ? Target(inst, i.Args[2], "PLANE") : null;
                var axis = plane != null && plane.Args.Count > 1 ? Target(inst, plane.Args[1], "AXIS2_PLACEMENT_3D") : null;
                var loc = axis != null && axis.Args.Count > 1 ? Coordinates(Target(inst, axis.Args[1], "CARTESIAN_POINT")) : null;
                if (loc != null)
                {
                    var dir = axis.Args.Count > 2 ? Coordinates(Target(inst, axis.Args[2], "DIRECTION")) : null;
                    var n = dir == null ? new Vec(0, 0, 1) : new Vec(dir[0], dir[1], dir[2]).Unit;
                    if (i.Args.Count > 3 && (i.Args[3] as string) == ".F.") n = n * -1;
                    f.SetNumbers("plane", loc[0], loc[1], loc[2], n.X, n.Y, n.Z);
                }
                shape.Children.Add(f.Id);
            }
            wp.Children.Add(shape.Id);
            Store.Touch();
            return wp;
        }

        private static P21.Instance Target(Dictionary<int, P21.Instance> inst, object arg, string type)
        {
            var r = arg as P21.Ref;
            P21.Instance i;
            return r != null && inst.TryGetValue(r.Id, out i) && i.Type == type ? i : null;
        }

        /// <summary>The three coordinates of a CARTESIAN_POINT or DIRECTION, or null.</summary>
        private static double[] Coordinates(P21.Instance i)
        {
            var list = i != null && i.Args.Count > 1 ? i.Args[1] as List<object> : null;
            if (list == null || list.Count != 3) return null;
            var v = new double[3];
            for (int k = 0; k < 3; k++)
                if (!double.TryParse(list[k] as string, NumberStyles.Float, CultureInfo.InvariantCulture, out v[k])) return null;
            return v;
        }

        /// <summary>Makes the workpiece the executable's workpiece in the role; for the main workplan also the project's.</summary>
        public static void Assign(int exe_id, string role, Entity wp)
        {
            Store.Get(exe_id).Set(role, wp.Id);
            if (exe_id == Structure.MainWorkplan && role != "removal") Structure.Project.Set(role, wp.Id);
            Store.Touch();
        }

        public static int OfMain(string role) { var p = Structure.Project; return p == null ? 0 : p.GetInt(role); }

        public static int OfExecutable(int exe_id, string role) { var e = Store.Get(exe_id); return e == null ? 0 : e.GetInt(role); }

        /// <summary>The file of the workpiece's first shape, copied to the name given.</summary>
        public static void Export(Entity wp, string file_name)
        {
            var shape = wp == null ? null : wp.Children.Select(Store.Get).FirstOrDefault(s => s != null && s.Type == "SHAPE");
            if (shape == null) throw new InvalidOperationException("the workpiece has no shape");
            File.Copy(shape.Get("file"), file_name, true);
        }

        /// <summary>The bounding box of the workpiece's shapes: min corner and extents; 0 when it has none.</summary>
        public static int Box(int wp_id, out double x, out double y, out double z, out double length, out double width, out double height)
        {
            x = y = z = length = width = height = 0;
            var wp = Get(wp_id);
            var boxes = wp == null ? new List<double[]>() : wp.Children.Select(Store.Get).Where(s => s != null && s.Has("box")).Select(s => s.GetNumbers("box", 6)).ToList();
            if (boxes.Count == 0) return 0;
            x = boxes.Min(b => b[0]); y = boxes.Min(b => b[1]); z = boxes.Min(b => b[2]);
            length = boxes.Max(b => b[3]) - x; width = boxes.Max(b => b[4]) - y; height = boxes.Max(b => b[5]) - z;
            return 1;
        }

        /// <summary>The WORKPIECE whose SHAPE holds the face (tolerances and features hold faces too), or null.</summary>
        public static Entity WorkpieceOfFace(int face_id)
        {
            var d = Store.Design;
            var shape = d == null ? null : d.Entities.Values.FirstOrDefault(e => e.Type == "SHAPE" && e.Children.Contains(face_id));
            return shape == null ? null : d.Entities.Values.FirstOrDefault(e => e.Type == "WORKPIECE" && e.Children.Contains(shape.Id));
        }

        public static Frame Placement(Entity wp) { return wp == null ? Frame.Identity : Frame.Parse(wp.Get("placement")); }

        /// <summary>The face's plane (a point and the normal) in the design, through its workpiece's placement.</summary>
        public static bool FacePlane(int face_id, out Vec point, out Vec normal)
        {
            point = normal = new Vec();
            var f = Store.Get(face_id);
            if (f == null || f.Type != "ADVANCED_FACE" || !f.Has("plane")) return false;
            var p = Placement(WorkpieceOfFace(face_id));
            LocalPlane(f, out point, out normal);
            point = p.Point(point);
            normal = p.Dir(normal).Unit;
            return true;
        }

        /// <summary>The plane of a face that has one (a point and the normal), in the coordinates of its shape.</summary>
        public static void LocalPlane(Entity face, out Vec point, out Vec normal)
        {
            var v = face.GetNumbers("plane", 6);
            point = new Vec(v[0], v[1], v[2]);
            normal = new Vec(v[3], v[4], v[5]);
        }

        /// <summary>The frame three planar faces give (see the top of this file); false without it.</summary>
        public static bool FromFaces(int f1, int f2, int f3, out Frame frame)
        {
            frame = Frame.Identity;
            Vec p1, n1, p2, n2, p3, n3;
            if (!FacePlane(f1, out p1, out n1) || !FacePlane(f2, out p2, out n2) || !FacePlane(f3, out p3, out n3)) return false;
            double det = n1.Dot(n2.Cross(n3));
            var y = (n2 - n1 * n2.Dot(n1)).Unit;
            if (Math.Abs(det) < 1e-9 || y.IsZero) return false;
            frame.O = (n2.Cross(n3) * n1.Dot(p1) + n3.Cross(n1) * n2.Dot(p2) + n1.Cross(n2) * n3.Dot(p3)) * (1 / det);
            frame.Z = n1;
            frame.Y = y;
            frame.X = y.Cross(n1);
            return true;
        }

        /// <summary>Moves the workpiece so that the frame of its origin faces comes onto the frame of the target faces.</summary>
        public static void Align(int wp_id, int[] target, int[] origin)
        {
            var wp = Get(wp_id);
            Frame t, o;
            if (wp == null || target.Length < 3 || origin.Length < 3
                || !FromFaces(target[0], target[1], target[2], out t) || !FromFaces(origin[0], origin[1], origin[2], out o)) return;
            wp.Set("placement", t.Then(o.Inverse()).Then(Placement(wp)));
            Store.Touch();
        }

        /// <summary>The first face of the workpiece's datum of each label letter.</summary>
        public static int[] DatumFaces(int wp_id, string labels)
        {
            var tol = new ToleranceClass();
            var datums = Enumerable.Range(0, tol.GetWorkpieceDatumCount(wp_id)).Select(i => tol.GetWorkpieceDatumNext(wp_id, i)).ToList();
            var faces = new List<int>();
            foreach (var c in labels ?? "")
            {
                var d = datums.FirstOrDefault(id => string.Equals(tol.GetDatumLabel(id), c.ToString(), StringComparison.OrdinalIgnoreCase));
                if (d == 0 || tol.GetDatumFaceCount(d) == 0) return new int[0];
                faces.Add(tol.GetDatumFaceNext(d, 0));
            }
            return faces.ToArray();
        }
    }

    public partial class AptStepMakerClass
    {
        public void Workpiece(string filename) { Workpieces.Assign(Structure.MainWorkplan, "tobe", Workpieces.Import(filename, "workpiece")); }
        public void Rawpiece(string filename) { Workpieces.Assign(Structure.MainWorkplan, "asis", Workpieces.Import(filename, "workpiece")); }
        public void Fixture(string filename) { Workpieces.Assign(Structure.MainWorkplan, "fixture", Workpieces.Import(filename, "fixture")); }
        public void ExecutableWorkpieceAsIs(int ws_id, string file_name) { ImportFor(ws_id, "asis", file_name, "workpiece"); }
        public void ExecutableWorkpieceToBe(int ws_id, string file_name) { ImportFor(ws_id, "tobe", file_name, "workpiece"); }
        public void ExecutableWorkpieceRemoval(int ws_id, string file_name) { ImportFor(ws_id, "removal", file_name, "workpiece"); }
        public void ExecutableWorkpieceFixture(int ws_id, string file_name) { ImportFor(ws_id, "fixture", file_name, "fixture"); }

        private static void ImportFor(int exe_id, string role, string file_name, string type)
        {
            if (Store.Get(exe_id) == null) return;
            Workpieces.Assign(exe_id, role, Workpieces.Import(file_name, type));
        }

        /// <summary>The shape becomes the shape of the tool of that number, in place of the one it had.</summary>
        public void GeometryForToolNumber(string file_name, int number)
        {
            var tool = Tooling.All.FirstOrDefault(t => t.Get("number") == number.ToString(CultureInfo.InvariantCulture));
            if (tool == null) return;
            var old = Workpieces.Get(tool.GetInt("product"));
            if (old != null && old.Get("type") == "tool") DeleteWorkpiece(old.Id);
            tool.Set("product", Workpieces.Import(file_name, "tool").Id);
            Store.Touch();
        }

        public void ExportWorkpiece(int wp_id, string file_name) { Workpieces.Export(Workpieces.Get(wp_id), file_name); }

        public void ExportToolGeometry(string tool_identifier, string file_name)
        {
            var tool = Tooling.All.FirstOrDefault(t => t.Get("identifier") == tool_identifier);
            Workpieces.Export(tool == null ? null : Workpieces.Get(tool.GetInt("product")), file_name);
        }

        /// <summary>Removes the workpiece with its shapes and faces, and every reference to it.</summary>
        public void DeleteWorkpiece(int wp_id)
        {
            if (Workpieces.Get(wp_id) == null) return;
            foreach (var e in Store.Design.Entities.Values)
                foreach (var role in Workpieces.Roles.Concat(new[] { "product" }))
                    if (e.Has(role) && e.GetInt(role) == wp_id) e.Set(role, null);
            Store.Design.Remove(wp_id);
        }

        public void GetWorkpiecePlacement(int wp_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c)
        {
            var wp = Workpieces.Get(wp_id);
            var v = Entity.ParseNumbers(wp == null ? "" : wp.Get("placement"), 9);
            x = v[0]; y = v[1]; z = v[2]; i = v[3]; j = v[4]; k = v[5]; a = v[6]; b = v[7]; c = v[8];
        }

        public void PutWorkpiecePlacement(int wp_id, double x, double y, double z, double i, double j, double k, double a, double b, double c)
        {
            var wp = Workpieces.Get(wp_id);
            if (wp == null) return;
            wp.SetNumbers("placement", x, y, z, i, j, k, a, b, c);
            Store.Touch();
        }

        public int GetWorkpieceShapeCount(int wp_id) { var wp = Workpieces.Get(wp_id); return wp == null ? 0 : wp.Children.Count; }
        public int GetWorkpieceShapeNext(int wp_id, int index) { return index >= 0 && index < GetWorkpieceShapeCount(wp_id) ? Store.Get(wp_id).Children[index] : 0; }

        /// <summary>The number of executables that use the workpiece in one of their roles.</summary>
        public int GetWorkpieceExecutableCount(int wp_id)
        {
            if (Workpieces.Get(wp_id) == null) return 0;
            return Store.Design.Entities.Values.Count(e => e.Type != "PROJECT" && Workpieces.Roles.Any(r => e.Has(r) && e.GetInt(r) == wp_id));
        }

        /// <summary>
        /// For each side of the shape's box (top +z, bottom -z, front -y, back +y, left -x, right +x) the
        /// planar face that faces that side and lies deepest below it, and that depth; 0 where none faces it.
        /// </summary>
        public void EstimateDepths(int wp_or_sh_id, out double top, out double bot, out double front, out double back, out double Left, out double Right, out int top_id, out int bot_id, out int front_id, out int back_id, out int left_id, out int right_id)
        {
            var sides = new[] { new Vec(0, 0, 1), new Vec(0, 0, -1), new Vec(0, -1, 0), new Vec(0, 1, 0), new Vec(-1, 0, 0), new Vec(1, 0, 0) };
            var depth = new double[6];
            var face = new int[6];
            var e = Store.Get(wp_or_sh_id);
            var shapes = e == null ? new List<Entity>() : e.Type == "SHAPE" ? new List<Entity> { e } : e.Children.Select(Store.Get).ToList();
            foreach (var shape in shapes.Where(s => s != null && s.Type == "SHAPE" && s.Has("box")))
            {
                var b = shape.GetNumbers("box", 6);
                foreach (var f in shape.Children.Select(Store.Get).Where(f => f != null && f.Has("plane")))
                {
                    Vec point, normal;
                    Workpieces.LocalPlane(f, out point, out normal);
                    for (int i = 0; i < 6; i++)
                    {
                        var n = sides[i];
                        if (normal.Dot(n) < 0.999) continue;
                        double d = n.Dot(n.X + n.Y + n.Z > 0 ? new Vec(b[3], b[4], b[5]) : new Vec(b[0], b[1], b[2])) - n.Dot(point);
                        if (face[i] == 0 || d > depth[i]) { depth[i] = d; face[i] = f.Id; }
                    }
                }
            }
            top = depth[0]; bot = depth[1]; front = depth[2]; back = depth[3]; Left = depth[4]; Right = depth[5];
            top_id = face[0]; bot_id = face[1]; front_id = face[2]; back_id = face[3]; left_id = face[4]; right_id = face[5];
        }
    }

    public partial class FinderClass
    {
        public int GetWorkpieceCount() { return Workpieces.All.Count(); }
        public int GetWorkpieceNext(int index) { var wp = Workpieces.All.ElementAtOrDefault(index); return wp == null ? 0 : wp.Id; }
        public string GetWorkpieceName(int wp_id) { var wp = Workpieces.Get(wp_id); return wp == null ? "" : wp.Get("name"); }
        public string GetWorkpieceType(int wp_id) { var wp = Workpieces.Get(wp_id); return wp == null ? "" : wp.Get("type"); }
        public string GetWorkpieceUnits(int wp_id) { var wp = Workpieces.Get(wp_id); return wp == null ? "" : wp.Get("units"); }
        public int GetWorkpieceToBeOfMain() { return Workpieces.OfMain("tobe"); }
        public int GetWorkpieceAsIsOfMain() { return Workpieces.OfMain("asis"); }
        public int GetWorkpieceFixtureOfMain() { return Workpieces.OfMain("fixture"); }
        public int GetExecutableWorkpieceToBe(int exe_id) { return Workpieces.OfExecutable(exe_id, "tobe"); }
        public int GetExecutableWorkpieceAsIs(int exe_id) { return Workpieces.OfExecutable(exe_id, "asis"); }
        public int GetExecutableWorkpieceRemoval(int exe_id) { return Workpieces.OfExecutable(exe_id, "removal"); }
        public int GetExecutableWorkpieceFixture(int exe_id) { return Workpieces.OfExecutable(exe_id, "fixture"); }

        // Nothing in the program sets a parametric block or cylinder: only imported shapes are held.
        public int GetWorkpieceBlock(int wp_id, out double x, out double y, out double z, out double length, out double width, out double height) { x = y = z = length = width = height = 0; return 0; }
        public int GetWorkpieceCylinder(int wp_id, out double x, out double y, out double z, out double length, out double diameter) { x = y = z = length = diameter = 0; return 0; }
        public int GetRawpieceBlock(out double x, out double y, out double z, out double length, out double width, out double height) { return GetWorkpieceBlock(GetWorkpieceAsIsOfMain(), out x, out y, out z, out length, out width, out height); }
        public int GetRawpieceCylinder(out double x, out double y, out double z, out double length, out double diameter) { return GetWorkpieceCylinder(GetWorkpieceAsIsOfMain(), out x, out y, out z, out length, out diameter); }
        public int GetWorkpieceShape(int wp_id, out double x, out double y, out double z, out double length, out double width, out double height) { return Workpieces.Box(wp_id, out x, out y, out z, out length, out width, out height); }
        public int GetWorkpieceShape(out double x, out double y, out double z, out double length, out double width, out double height) { return Workpieces.Box(GetWorkpieceToBeOfMain(), out x, out y, out z, out length, out width, out height); }
        public int GetRawpieceShape(out double x, out double y, out double z, out double length, out double width, out double height) { return Workpieces.Box(GetWorkpieceAsIsOfMain(), out x, out y, out z, out length, out width, out height); }
    }

    public partial class ToleranceClass
    {
        /// <summary>Target faces first, then the faces on the workpiece to move (see the top of this file).</summary>
        public void WorkpiecePlacementUsingFaces(int wp_id, int face1a_id, int face1b_id, int face1c_id, int face2a_id, int face2b_id, int face2c_id)
        {
            Workpieces.Align(wp_id, new[] { face1a_id, face1b_id, face1c_id }, new[] { face2a_id, face2b_id, face2c_id });
        }

        /// <summary>Each letter of a selection names a datum of its workpiece; its first face stands for it.</summary>
        public void WorkpiecePlacementUsingDatum(int reference_wp_id, string datum_select_1, int move_wp_id, string datum_select_2)
        {
            Workpieces.Align(move_wp_id, Workpieces.DatumFaces(reference_wp_id, datum_select_1), Workpieces.DatumFaces(move_wp_id, datum_select_2));
        }

        public void WorkplanSetupPlacementUsingFaces(int wp_id, int face1_id, int face2_id, int face3_id)
        {
            Frame f;
            var plan = Store.Get(wp_id);
            if (plan == null || plan.Type != "WORKPLAN" || !Workpieces.FromFaces(face1_id, face2_id, face3_id, out f)) return;
            plan.Set("setup", f);
            Store.Touch();
        }

        /// <summary>The location of the face's plane in the design; 0 for a face not on a plane.</summary>
        public int GetFacePlacement(int face_id, out double x, out double y, out double z)
        {
            Vec p, n;
            bool ok = Workpieces.FacePlane(face_id, out p, out n);
            x = p.X; y = p.Y; z = p.Z;
            return ok ? 1 : 0;
        }
    }
}
