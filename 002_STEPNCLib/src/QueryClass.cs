/*
 * Wraps a COM coclass for .NET. Every method here is an extern InternalCall stub, so its body
 * lives in the native object created from the class's GUID. The runtime forwards each call and
 * marshals strings as BSTRs, with ints and doubles passed by value or returned through out
 * parameters. The members form a handle-based query API. Calls such as GetMainWorkplan, getTool,
 * getFeature or getPath hand back int handles, and later calls take those handles as obj (or poly,
 * fr, ri, shape_obj). Collections are read as a count call paired with an index-taking getter, and
 * most results come back through out parameters rather than return values.
 */
namespace STEPNCLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes constructing the class create the native object under that
    /// CLSID. ClassInterfaceType.None means no class interface is generated, so callers reach the
    /// members through IQuery or Query. A failing HRESULT from any of these calls surfaces as an
    /// exception rather than a return code.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("FECAA261-91A0-421A-860F-9D2CF9F69131"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class QueryClass : IQuery, Query
    {
        /// <summary>
        /// Late-bound callers find each member by its DispId number, not by where it sits in this
        /// class. Declarations can be reordered safely, but a DispId must never be changed or
        /// reused. Reset takes and returns nothing, so its whole effect lives inside the native
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        public virtual extern void Reset();
        /// <summary>
        /// The name crosses as a BSTR. The call reports nothing back, so success can only be seen
        /// through later queries or through an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern void newSearch([In, MarshalAs(UnmanagedType.BStr)] string name);
        /// <summary>
        /// force_p21 is a plain int rather than a bool, so the flag is passed as 0 or nonzero.
        /// search and search224 have identical signatures and are told apart only by DispId 3
        /// versus 4.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern void search([In, MarshalAs(UnmanagedType.BStr)] string name, [In] int force_p21);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void search224([In, MarshalAs(UnmanagedType.BStr)] string name, [In] int force_p21);
        /// <summary>
        /// Returns two names in a single call through out BSTRs, which the marshaller converts to
        /// .NET strings. GetProjectName and GetWorkpieceName each return one name as a return value
        /// instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern void project([MarshalAs(UnmanagedType.BStr)] out string prj_name, [MarshalAs(UnmanagedType.BStr)] out string wpk_name);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProjectName();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWorkpieceName();
        /// <summary>
        /// ret is an int handle that the workplan calls below take as obj. size is an int count for
        /// that handle, of the kind GetWorkplanSize also returns for a given obj.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        public virtual extern void GetMainWorkplan(out int ret, out int size);
        /// <summary>
        /// Combines GetWorkplanSize and GetWorkplanName into one round trip for the same obj
        /// handle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        public virtual extern void workplan([In] int obj, out int size, [MarshalAs(UnmanagedType.BStr)] out string name);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWorkplanName([In] int obj);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
        public virtual extern int GetWorkplanSize([In] int obj);
        /// <summary>
        /// Index-based child lookup on a workplan handle that yields a working-step handle plus its
        /// name. GetWorkingstep is the same lookup without the name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        public virtual extern void getinfoWorkingstep([In] int obj, [In] int index, out int ws_id, [MarshalAs(UnmanagedType.BStr)] out string name);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        public virtual extern void GetWorkingstep([In] int obj, [In] int index, out int ws_id);
        /// <summary>
        /// The name comes back through an out BSTR rather than a return value, unlike
        /// GetWorkplanName.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        public virtual extern void GetWorkingstepName([In] int obj, [MarshalAs(UnmanagedType.BStr)] out string name);
        /// <summary>
        /// Returns dm_id as a handle and two strings, name and msg, for the entry at index under
        /// obj.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        public virtual extern void getinfoDisplayFunction([In] int obj, [In] int index, out int dm_id, [MarshalAs(UnmanagedType.BStr)] out string name, [MarshalAs(UnmanagedType.BStr)] out string msg);
        /// <summary>
        /// DispId 0x10 is 16, continuing the sequence after 15. The ws_id it yields is the kind of
        /// handle getProbeResult takes as obj.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)]
        public virtual extern void getinfoProbingWorkingstep([In] int obj, [In] int index, out int ws_id, [MarshalAs(UnmanagedType.BStr)] out string name);
        /// <summary>
        /// Reports a name, a point (x, y, z), a direction (i, j, k), and an expected and a measured
        /// value. expected_value is an int while measured_value is a double, so the two differ in
        /// type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)]
        public virtual extern void getProbeResult([In] int obj, [MarshalAs(UnmanagedType.BStr)] out string name, out double x, out double y, out double z, out double i, out double j, out double k, out int expected_value, out double measured_value);
        /// <summary>
        /// wp_id2 is a workplan handle, so it can be passed back as obj to the workplan calls. That
        /// lets a caller walk nested plans recursively.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        public virtual extern void getinfoNestedWorkplan([In] int obj, [In] int index, out int wp_id2, [MarshalAs(UnmanagedType.BStr)] out string name);
        /// <summary>
        /// Pairs with getPath: the count returned for obj bounds the index that getPath accepts for
        /// the same handle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)]
        public virtual extern int getPathCount([In] int obj);
        /// <summary>
        /// DispId(20) is 0x14, which fills the gap between 0x13 and 0x15 even though it is written
        /// in decimal. is_contact is an int flag returned alongside the path handle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
        public virtual extern void getPath([In] int obj, [In] int index, out int path, out int is_contact);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)]
        public virtual extern int getCurveCount([In] int obj);
        /// <summary>
        /// Yields a curve handle and an is_arc int flag. The arc-specific reader here is Arc, while
        /// getPointCount and getPoint take a poly handle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)]
        public virtual extern void getCurve([In] int obj, [In] int index, out int curve, out int is_arc);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)]
        public virtual extern int getAxisCount([In] int obj);
        /// <summary>
        /// Pairs with getAxisCount on the same obj. Each index yields one axis_id handle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)]
        public virtual extern void getAxis([In] int obj, [In] int index, out int axis_id);
        /// <summary>
        /// The start position comes back as three separate out doubles rather than a structure.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)]
        public virtual extern void startPoint([In] int obj, out double x, out double y, out double z);
        /// <summary>
        /// The count here is what bounds the index used by getPoint and getPointId for the same
        /// poly handle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)]
        public virtual extern int getPointCount([In] int poly);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)]
        public virtual extern void getPoint([In] int poly, [In] int index, out double x, out double y, out double z);
        /// <summary>
        /// DispId 0x90 (144) sits out of numeric order beside the other point calls. This is
        /// harmless because dispatch uses the number, not the position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x90)]
        public virtual extern void getPointId([In] int poly, [In] int index, out int point_id);
        /// <summary>
        /// One call returns an end position (new_x, new_y, new_z), a centre (cx, cy, cz), a radius
        /// and a ccw int flag. The parameter is named Arc, the same as the method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)]
        public virtual extern void Arc([In] int Arc, out double new_x, out double new_y, out double new_z, out double cx, out double cy, out double cz, out double radius, out int ccw);
        /// <summary>
        /// Returns only a technology handle (DispId 0x91), whereas getToolpathTechnology expands
        /// feed, speed and the rapid and coolant flags directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x91)]
        public virtual extern void getToolpathTechnologyId([In] int obj, out int tech_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        public virtual extern void getToolpathTechnology([In] int obj, out int feed, out int speed, out int is_rapid, out int coolant_on);
        /// <summary>
        /// Pairs with getTool: the count bounds the index, and getTool returns the tool handle as
        /// its return value rather than through an out parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1e)]
        public virtual extern int getToolCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)]
        public virtual extern int getTool([In] int index);
        /// <summary>
        /// getToolByNumber, getToolById and getToolByIdentifier are three alternative lookups that
        /// each return an int tool handle. The last two pass their key as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)]
        public virtual extern int getToolByNumber([In] int number);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)]
        public virtual extern int getToolById([In, MarshalAs(UnmanagedType.BStr)] string its_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)]
        public virtual extern int getToolByIdentifier([In, MarshalAs(UnmanagedType.BStr)] string identifier);
        /// <summary>
        /// Fetches the id and all numeric tool parameters in one round trip. The single-value
        /// getters that follow each return one of these for the same obj.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)]
        public virtual extern void getToolParams([In] int obj, [MarshalAs(UnmanagedType.BStr)] out string its_id, out int tool_diameter, out int tool_radius, out int horizontal_distance, out int vertical_distance, out int tip_hangle, out int angle, out int height);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolIdentifier([In] int obj);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)]
        public virtual extern int GetToolDiameter([In] int obj);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)]
        public virtual extern int GetToolCornerRadius([In] int obj);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)]
        public virtual extern int GetToolHorizontalDistance([In] int obj);
        /// <summary>
        /// DispId(40) is 0x28, in sequence between 0x27 and 0x29. The method name is used exactly
        /// as declared, and callers must match it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(40)]
        public virtual extern int getToolVeritcalDistance([In] int obj);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)]
        public virtual extern int GetToolAngle([In] int obj);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)]
        public virtual extern int getToolHeight([In] int obj);
        /// <summary>
        /// getToolCAMInfo returns the identifier through an out BSTR, while getToolCAMIdentifier
        /// returns it directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)]
        public virtual extern void getToolCAMInfo([In] int obj, [MarshalAs(UnmanagedType.BStr)] out string identifier);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string getToolCAMIdentifier([In] int obj);
        /// <summary>
        /// Pairs with getFace: the count for obj bounds the index, and each index yields a face_id
        /// handle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)]
        public virtual extern int getFaceCount([In] int obj);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)]
        public virtual extern void getFace([In] int obj, [In] int index, out int face_id);
        /// <summary>
        /// Returns an axis handle ax together with a position as three doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)]
        public virtual extern void location([In] int obj, out int ax, out double x, out double y, out double z);
        /// <summary>
        /// The pocket and profile readers share a pattern: a path or profile handle, an int depth,
        /// a location (x, y, z), and sometimes extra sizes. num_boss is the count that bounds the
        /// index passed to the boss readers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)]
        public virtual extern void getinfoClosedPocket([In] int obj, out int path_id, out int depth, out double x, out double y, out double z, out int num_boss);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31)]
        public virtual extern void getinfoClosedRectangularPocket([In] int obj, out int profile_id, out int depth, out int length, out int width, out int orthogonal_radius, out double x, out double y, out double z);
        /// <summary>
        /// DispId(50) is 0x32. The outputs mirror getinfoClosedRectangularPocket exactly, so the
        /// two are told apart only by which handle is queried.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(50)]
        public virtual extern void getinfoOpenRectangularPocket([In] int obj, out int profile_id, out int depth, out int length, out int width, out int orthogonal_radius, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)]
        public virtual extern void getinfoStep([In] int obj, out int profile_id, out int profile_angle, out int profile_radius, out int tilt_angle, out int depth, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)]
        public virtual extern void getinfoSlot([In] int obj, out int profile_id, out int start_id, out int end_id, out int depth, out double x, out double y, out double z);
        /// <summary>
        /// type comes back as a BSTR string rather than an int code, with two radii after it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)]
        public virtual extern void getinfoSlotEnd([In] int obj, [MarshalAs(UnmanagedType.BStr)] out string type, out int first_radius, out int second_radius);
        /// <summary>
        /// width is returned as a double here, while the radii and angles beside it are ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)]
        public virtual extern void getinfoSquareUProfile([In] int obj, out double width, out int first_radius, out int first_angle, out int second_radius, out int second_angle);
        /// <summary>
        /// Returns a single int width, unlike the square profile, which returns a double width.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)]
        public virtual extern void getinfoRoundedUProfile([In] int obj, out int width);
        /// <summary>
        /// Reports the chamfer face and both neighbouring faces as handles, plus an offset and an
        /// angle measured on the first face.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)]
        public virtual extern void getinfoChamfer([In] int obj, out int chamfer_face_id, out int first_face_offset, out int first_face_angle, out int first_face_id, out int second_face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)]
        public virtual extern void getinfoEdgeRound([In] int obj, out int edge_round_face_id, out int radius, out int first_face_offset, out int first_face_id, out int second_face_offset, out int second_face_id);
        /// <summary>
        /// The count for obj bounds the index that getFaceEdgePoint accepts. Note that
        /// getFaceEdgePoint names its handle shape_obj.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3a)]
        public virtual extern int getFaceEdgePointCount([In] int obj);
        /// <summary>
        /// Each index yields one edge as two endpoints, (x1, y1, z1) to (x2, y2, z2).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)]
        public virtual extern void getFaceEdgePoint([In] int shape_obj, [In] int index, out double x1, out double y1, out double z1, out double x2, out double y2, out double z2);
        /// <summary>
        /// DispId(60) is 0x3c. The nine doubles follow the same x, y, z / i, j, k / a, b, c layout
        /// as getPlacement, and is_ok, is_plane and loop_count come first as ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(60)]
        public virtual extern void validatePlanarFace([In] int rep_obj, out int is_ok, out int is_plane, out int loop_count, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        /// <summary>
        /// Uses the same int-flags-then-nine-doubles layout as validatePlanarFace. The shape here
        /// is cylindrical and is flagged by is_cyl.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3d)]
        public virtual extern void getinfoCylindricalFace([In] int fr, out int is_ok, out int is_cyl, out int loop_count, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        /// <summary>
        /// This is the only face reader that takes a double input, radius, as well as the handle.
        /// It returns is_ok and four points.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3e)]
        public virtual extern void getinfoCylindricalEdges([In] int fr, [In] double radius, out int is_ok, out double x1, out double y1, out double z1, out double x2, out double y2, out double z2, out double x3, out double y3, out double z3, out double x4, out double y4, out double z4);
        /// <summary>
        /// Circular pockets add an int diameter between depth and the location.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3f)]
        public virtual extern void getinfoClosedCircularPocket([In] int obj, out int profile_id, out int depth, out int diameter, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x40)]
        public virtual extern void getinfoClosedPathPocket([In] int obj, out int profile_id, out int depth, out double x, out double y, out double z);
        /// <summary>
        /// The three pocket-bottom readers each start with a bottom_id handle. Flat bottoms add
        /// planar_radius, and radiused bottoms add a radius and a position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x41)]
        public virtual extern void getinfoPocketFlatBottom([In] int obj, out int bottom_id, out int planar_radius);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x42)]
        public virtual extern void getinfoPocketThroughBottom([In] int obj, out int bottom_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x43)]
        public virtual extern void getinfoPocketRadiusedBottom([In] int obj, out int bottom_id, out int radius, out double x, out double y, out double z);
        /// <summary>
        /// Has the same output layout as getinfoClosedPocket, including num_boss.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x44)]
        public virtual extern void getinfoOpenPocket([In] int obj, out int path_id, out int depth, out double x, out double y, out double z, out int num_boss);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x45)]
        public virtual extern void getinfoOpenPathPocket([In] int obj, out int profile_id, out int depth, out double x, out double y, out double z);
        /// <summary>
        /// DispId(70) is 0x46. Partial circular shapes report both a radius and a sweep_angle as
        /// ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(70)]
        public virtual extern void getinfoOpenPartialCircularPocket([In] int obj, out int profile_id, out int depth, out int radius, out int sweep_angle, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x47)]
        public virtual extern void getinfoRoundHole([In] int obj, out int profile_id, out int depth, out int diameter, out double x, out double y, out double z);
        /// <summary>
        /// DispId 0x92 (146) is declared among the hole readers instead of in numeric order. The
        /// single int result comes back through ret.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x92)]
        public virtual extern void getinfoHoleTaperAngle([In] int obj, out int ret);
        /// <summary>
        /// getinfoProfileAtStart and getinfoProfileAtEnd each return one profile handle for obj.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x48)]
        public virtual extern void getinfoProfileAtStart([In] int obj, out int profile_at_start);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x49)]
        public virtual extern void getinfoProfileAtEnd([In] int obj, out int profile_at_end);
        /// <summary>
        /// The hole-bottom readers each return bottom_id first. The spherical, flat-with-radius and
        /// conical variants add their own radius or angle ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4a)]
        public virtual extern void getinfoHoleThroughBottom([In] int obj, out int bottom_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4b)]
        public virtual extern void getinfoHoleFlatBottom([In] int obj, out int bottom_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4c)]
        public virtual extern void getinfoHoleSphericalBottom([In] int obj, out int bottom_id, out int radius);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4d)]
        public virtual extern void getinfoHoleFlatWithRadiusBottom([In] int obj, out int bottom_id, out int corner_radius);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4e)]
        public virtual extern void getinfoHoleConicalBottom([In] int obj, out int bottom_id, out int tip_angle, out int tip_radius);
        /// <summary>
        /// The outside-profile readers follow the pocket pattern: a path or profile handle, an int
        /// depth, the extra sizes for the shape, then the location (x, y, z).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4f)]
        public virtual extern void getinfoOutsideProfile([In] int obj, out int path_id, out int depth, out double x, out double y, out double z);
        /// <summary>
        /// DispId(80) is 0x50, in sequence after 0x4f.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(80)]
        public virtual extern void getinfoRectangularOutsideProfile([In] int obj, out int profile_id, out int depth, out int length, out int width, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x51)]
        public virtual extern void getinfoCircularOutsideProfile([In] int obj, out int profile_id, out int depth, out int diameter, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x52)]
        public virtual extern void getinfoClosedPathOutsideProfile([In] int obj, out int profile_id, out int depth, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x53)]
        public virtual extern void getinfoLinearOutsideProfile([In] int obj, out int profile_id, out int depth, out int length, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x54)]
        public virtual extern void getinfoPartialCircularOutsideProfile([In] int obj, out int profile_id, out int depth, out int radius, out int sweep_angle, out double x, out double y, out double z);
        /// <summary>
        /// Has the same output layout as getinfoPartialCircularOutsideProfile, namely radius,
        /// sweep_angle and location.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x55)]
        public virtual extern void getinfoRoundedEnd([In] int obj, out int profile_id, out int depth, out int radius, out int sweep_angle, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x56)]
        public virtual extern void getinfoOpenPathOutsideProfile([In] int obj, out int profile_id, out int depth, out double x, out double y, out double z);
        /// <summary>
        /// Has the same output layout as the rectangular readers (length, width, location) under
        /// its own DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x57)]
        public virtual extern void getinfoPlanarFace([In] int obj, out int profile_id, out int depth, out int length, out int width, out double x, out double y, out double z);
        /// <summary>
        /// Boss readers take an index as well as obj. The bound for that index is the num_boss from
        /// the pocket readers or the number from getNumberOfBosses.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x58)]
        public virtual extern void getinfoCircularBoss([In] int obj, [In] int index, out int profile_id, out int height, out int diameter, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x59)]
        public virtual extern void getinfoRectangularBoss([In] int obj, [In] int index, out int profile_id, out int height, out int length, out int width, out double x, out double y, out double z);
        /// <summary>
        /// DispId(90) is 0x5a. A path boss reports only a height and a location, with no size
        /// fields.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(90)]
        public virtual extern void getinfoPathBoss([In] int obj, [In] int index, out int profile_id, out int height, out double x, out double y, out double z);
        /// <summary>
        /// Each operation reader starts with an is_ int flag and then its parameters as ints. The
        /// freeform reader returns only that flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5b)]
        public virtual extern void getinfoFreeformMillingOperation([In] int obj, out int is_milling);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5c)]
        public virtual extern void getinfoPlanarMillingOperation([In] int obj, out int is_milling, out int is_rough, out int bottom_allowance, out int axial_depth);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5d)]
        public virtual extern void getinfoBottomAndSideMillingOperation([In] int obj, out int is_milling, out int is_rough, out int bottom_allowance, out int side_allowance, out int axial_depth, out int radial_depth);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5e)]
        public virtual extern void getinfoSideMillingOperation([In] int obj, out int is_milling, out int is_rough, out int side_allowance, out int axial_depth, out int radial_depth);
        /// <summary>
        /// The drilling, multistep drilling and tapping readers share cutting_depth,
        /// dwell_time_bottom, feed_on_retract and previous_diameter. The multistep variant appends
        /// four step parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5f)]
        public virtual extern void getinfoDrillingOperation([In] int obj, out int is_drilling, out int cutting_depth, out int dwell_time_bottom, out int feed_on_retract, out int previous_diameter);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60)]
        public virtual extern void getinfoMultistepDrillingOperation([In] int obj, out int is_multistep_drilling, out int cutting_depth, out int dwell_time_bottom, out int feed_on_retract, out int previous_diameter, out int depth_of_step, out int first_depth, out int retract_distance, out int dwell_time_step);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x61)]
        public virtual extern void getinfoTappingOperation([In] int obj, out int is_tapping, out int cutting_depth, out int compensation_chuck_required, out int dwell_time_bottom, out int feed_on_retract, out int previous_diameter);
        /// <summary>
        /// Boring and reaming have identical output layouts and add a waiting position as three
        /// doubles plus depth_of_test_cut.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x62)]
        public virtual extern void getinfoBoringOperation([In] int obj, out int is_boring, out int cutting_depth, out int dwell_time_bottom, out int feed_on_retract, out int previous_diameter, out double waiting_x, out double waiting_y, out double waiting_z, out int depth_of_test_cut);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x63)]
        public virtual extern void getinfoReamingOperation([In] int obj, out int is_reaming, out int cutting_depth, out int dwell_time_bottom, out int feed_on_retract, out int previous_diameter, out double waiting_x, out double waiting_y, out double waiting_z, out int depth_of_test_cut);
        /// <summary>
        /// DispId(100) is 0x64. feed and speed come back as ints, the same as in
        /// getToolpathTechnology.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(100)]
        public virtual extern void getFeedSpeed([In] int obj, out int feed, out int speed);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x65)]
        public virtual extern void getCoolant([In] int obj, [MarshalAs(UnmanagedType.BStr)] out string coolant);
        /// <summary>
        /// Takes a workplan handle and an index and returns the operation type as a string. The
        /// index is resolved against that workplan, not against a global list.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x66)]
        public virtual extern void getOperationType([In] int wp_obj, [In] int index, [MarshalAs(UnmanagedType.BStr)] out string type);
        /// <summary>
        /// The security plane comes back as a double z_value, while getRetractPlane returns an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x67)]
        public virtual extern void getSecurityPlane([In] int obj, out double z_value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x68)]
        public virtual extern void getRetractPlane([In] int obj, out int value);
        /// <summary>
        /// The rawpiece and material readers take no handle. Each one reports a name and a wp_id
        /// handle as out parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x69)]
        public virtual extern void getinfoBlockRawpiece([MarshalAs(UnmanagedType.BStr)] out string name, out int wp_id, out double x, out double y, out double z, out int length, out int width, out int height);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6a)]
        public virtual extern void getinfoCylinderRawpiece([MarshalAs(UnmanagedType.BStr)] out string name, out int wp_id, out double x, out double y, out double z, out int diameter, out int length);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6b)]
        public virtual extern void getMaterial([MarshalAs(UnmanagedType.BStr)] out string name, out int wp_id);
        /// <summary>
        /// The count here bounds the index passed to getRawpieceMaterial.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6c)]
        public virtual extern int GetMaterialCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6d)]
        public virtual extern void getRawpieceMaterial([In] int index, [MarshalAs(UnmanagedType.BStr)] out string name, out int wp_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6e)]
        public virtual extern void GetRawpieceUnits([MarshalAs(UnmanagedType.BStr)] out string name);
        /// <summary>
        /// Pairs with getFeature: the count bounds the index, and each index yields a feature_id
        /// handle for the feature readers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6f)]
        public virtual extern int getFeatureCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x70)]
        public virtual extern void getFeature([In] int index, out int feature_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x71)]
        public virtual extern int GetDrillPointCount([In] int obj);
        /// <summary>
        /// The index is a uint, while GetDrillPointCount returns an int. Casting a negative int
        /// wraps around, so -1 becomes 4294967295.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x72)]
        public virtual extern void GetDrillPoint([In] int obj, [In] uint index, out double x, out double y, out double z);
        /// <summary>
        /// The count for a compound handle bounds the index passed to getFeatureInCompound.
        /// getFeatureInCompoundLocation (DispId 0x93) gives the compound's position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x73)]
        public virtual extern int getFeatureInCompoundCount([In] int obj);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x93)]
        public virtual extern void getFeatureInCompoundLocation([In] int obj, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x74)]
        public virtual extern void getFeatureInCompound([In] int obj, [In] int index, out int feature_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x75)]
        public virtual extern void GetFeatureType([In] int obj, [MarshalAs(UnmanagedType.BStr)] out string type);
        /// <summary>
        /// Uses the shared nine-double layout: a position (x, y, z), then the (i, j, k) and (a, b,
        /// c) triples.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x76)]
        public virtual extern void getPlacement([In] int obj, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x77)]
        public virtual extern void getNumberOfBosses([In] int obj, out int number);
        /// <summary>
        /// DispId(120) is 0x78. The depth arrives as an int through an out parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(120)]
        public virtual extern void GetFeatureDepth([In] int obj, out int depth);
        /// <summary>
        /// Returns a path handle together with a direction (i, j, k) as doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x79)]
        public virtual extern void GetPathDirection([In] int obj, out int path_id, out double i, out double j, out double k);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7a)]
        public virtual extern void GetFeatureID([In] int obj, out int feature_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7b)]
        public virtual extern void getFeaturePathProfile([In] int obj, out int profile_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7c)]
        public virtual extern void getMillingType([In] int obj, [MarshalAs(UnmanagedType.BStr)] out string type);
        /// <summary>
        /// Two separate int flags come back, is_finish and is_rough, rather than one combined
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7d)]
        public virtual extern void getinfoFinishOrRough([In] int obj, out int is_finish, out int is_rough);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7e)]
        public virtual extern void getProfileZCoordinate([In] int obj, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7f)]
        public virtual extern void getMillingParameters([In] int obj, out int bottom_allowance, out int side_allowance, out int axial_depth, out int radial_depth);
        /// <summary>
        /// DispId 0x81 is declared before 0x80. The order here does not matter because dispatch
        /// uses the numbers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x81)]
        public virtual extern double getLengthValue([In] int obj);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x80)]
        public virtual extern double getValue([In] int obj);
        /// <summary>
        /// DispId(130) is 0x82. The unit comes back as a BSTR return value for the same obj that
        /// getValue reads.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(130)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string getUnit([In] int obj);
        /// <summary>
        /// Nonzero when the value handle ri carries a tolerance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x83)]
        public virtual extern int hasTolerance([In] int ri);
        /// <summary>
        /// getUpperValue, getLowerValue and getPrecision all take the same ri handle that
        /// hasTolerance checks.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x84)]
        public virtual extern double getUpperValue([In] int ri);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x85)]
        public virtual extern double getLowerValue([In] int ri);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x86)]
        public virtual extern int getPrecision([In] int ri);
        /// <summary>
        /// Unlike the other count calls, this one delivers its count through an out parameter, with
        /// DispId 0x94.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x94)]
        public virtual extern void getTechnologyCount(out int count);
        /// <summary>
        /// Each index yields a technology handle plus feed and speed as ints, under DispId 0x95.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x95)]
        public virtual extern void getTechnology([In] int index, out int tech_id, out int feed, out int speed);
        /// <summary>
        /// filename crosses as a BSTR, and asModules is an int flag passed as 0 or nonzero.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x87)]
        public virtual extern void saveFile([In, MarshalAs(UnmanagedType.BStr)] string filename, [In] int asModules);
        /// <summary>
        /// Each unit has a getter and setter pair on adjacent DispIds, with the unit passed and
        /// returned as a BSTR string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x88)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string getLengthUnit();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x89)]
        public virtual extern void setLengthUnit([In, MarshalAs(UnmanagedType.BStr)] string u);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8a)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string getAngleUnit();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8b)]
        public virtual extern void setAngleUnit([In, MarshalAs(UnmanagedType.BStr)] string u);
        /// <summary>
        /// DispId(140) is 0x8c, so the speed getter continues the sequence from 0x8b.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(140)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string getSpeedUnit();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8d)]
        public virtual extern void setSpeedUnit([In, MarshalAs(UnmanagedType.BStr)] string u);
        /// <summary>
        /// The feed unit pair, 0x8e and 0x8f, is the last of the unit pairs, and 0x90 onward is
        /// used by the members placed earlier.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8e)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string getFeedUnit();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8f)]
        public virtual extern void setFeedUnit([In, MarshalAs(UnmanagedType.BStr)] string u);
    }
}
