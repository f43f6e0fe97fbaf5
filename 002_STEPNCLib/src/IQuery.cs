/*
 * Declares the managed view of a COM dual interface whose methods read a model held by the COM
 * object behind it, and can also write it to a file or change its units. newSearch, search and
 * search224 take a name. The other methods take integers such as obj, poly, fr, ri and rep_obj,
 * and hand back integers such as ws_id, path, curve, face_id and profile_id of the same int type,
 * so a caller can feed one call's result into the next. Count methods pair with index-based
 * getters for walking lists. Nothing here enforces an order of calls. Any rule about order belongs
 * to the COM object.
 */
namespace STEPNCLib {
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport means the runtime never builds this type itself. Casting a COM object's wrapper to
    /// IQuery makes the runtime call QueryInterface with the GUID below, so changing that GUID
    /// makes the cast fail. There is no InterfaceType attribute, so the interface is treated as
    /// dual. Early-bound calls from C# use vtable slots after the seven inherited IUnknown and
    /// IDispatch slots, in declaration order. Late-bound callers use the DispId numbers instead.
    /// </summary>
    [ComImport]
    [GuidAttribute("CC8A6D28-4B9D-4BE0-9796-954884B03A10")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IQuery {
        
        /// <summary>
        /// As the first declared member, Reset takes vtable slot 7, right after IDispatch.
        /// PreserveSig is absent here and on every member, so a failing HRESULT from any call
        /// reaches C# as an exception rather than a return code.
        /// </summary>
        [DispId(1)]
        void Reset();
        
        /// <summary>
        /// The string is marshaled as a BSTR that exists only for the call. A null string is passed
        /// as a null BSTR, and how the COM object treats that is up to it.
        /// </summary>
        [DispId(2)]
        void newSearch([In, MarshalAs(UnmanagedType.BStr)] string name);
        
        /// <summary>
        /// force_p21 is a plain 32-bit int rather than bool, so no VARIANT_BOOL conversion happens.
        /// Whatever value the caller passes arrives unchanged.
        /// </summary>
        [DispId(3)]
        void search(
                    [In, MarshalAs(UnmanagedType.BStr)] string name, 
                    [In] int force_p21);
        
        /// <summary>
        /// search224 has the same parameter shape as search but its own DispId and vtable slot. The
        /// two are separate calls on the COM object, and one never forwards to the other here.
        /// </summary>
        [DispId(4)]
        void search224(
                    [In, MarshalAs(UnmanagedType.BStr)] string name, 
                    [In] int force_p21);
        
        /// <summary>
        /// Each out BSTR is allocated by the callee. The marshaler copies it into a managed string
        /// and frees the native copy, so the caller has nothing to release.
        /// </summary>
        [DispId(5)]
        void project(
                    [Out, MarshalAs(UnmanagedType.BStr)] out string prj_name, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string wpk_name);
        
        /// <summary>
        /// In the COM signature this managed return value is a trailing [out, retval] BSTR. The
        /// real return is an HRESULT, which the runtime converts into an exception when it reports
        /// failure.
        /// </summary>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetProjectName();

        [DispId(7)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWorkpieceName();

        /// <summary>
        /// Both results come back as out parameters rather than a retval, so the caller must supply
        /// two int variables.
        /// </summary>
        [DispId(8)]
        void GetMainWorkplan(
                    [Out] out int ret, 
                    [Out] out int size);

        /// <summary>
        /// workplan returns the size and name together. GetWorkplanName and GetWorkplanSize below
        /// are the same kind of query split into single-value calls with retval results.
        /// </summary>
        [DispId(9)]
        void workplan(
                    [In] int obj, 
                    [Out] out int size, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name);
        
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWorkplanName([In] int obj);
        
        [DispId(11)]
        int GetWorkplanSize([In] int obj);

        /// <summary>
        /// index picks an element inside obj. The signature carries no bounds, so the valid range
        /// and whether it starts at zero or one are set by the COM object, for example by a size it
        /// reported earlier.
        /// </summary>
        [DispId(12)]
        void getinfoWorkingstep(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int ws_id, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name);

        /// <summary>
        /// GetWorkingstep has the same inputs as getinfoWorkingstep but returns only the integer
        /// ws_id, with no name string to marshal.
        /// </summary>
        [DispId(13)]
        void GetWorkingstep(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int ws_id);
        
        [DispId(14)]
        void GetWorkingstepName(
                    [In] int obj, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name);

        [DispId(15)]
        void getinfoDisplayFunction(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int dm_id, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string msg);

        /// <summary>
        /// Same parameter shape as getinfoWorkingstep under a different DispId, so the COM object
        /// can treat the two kinds of step separately.
        /// </summary>
        [DispId(16)]
        void getinfoProbingWorkingstep(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int ws_id, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name);

        /// <summary>
        /// Out values bind by position. Swapping the order of x, y, z and i, j, k in this
        /// declaration would compile but would silently exchange the values the caller receives.
        /// expected_value is marshaled as int and measured_value as double.
        /// </summary>
        [DispId(17)]
        void getProbeResult(
                    [In] int obj, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z, 
                    [Out] out double i, 
                    [Out] out double j, 
                    [Out] out double k, 
                    [Out] out int expected_value, 
                    [Out] out double measured_value);

        [DispId(18)]
        void getinfoNestedWorkplan(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int wp_id2, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name);
        
        /// <summary>
        /// Count and indexed getter pairs: getPathCount with getPath, getCurveCount with getCurve,
        /// getAxisCount with getAxis, and getPointCount with getPoint. A caller reads the count
        /// first and then loops the index over the range it implies.
        /// </summary>
        [DispId(19)]
        int getPathCount(
                    [In] int obj);
        
        /// <summary>
        /// is_contact is returned as an int. Callers test it as a number, since no bool conversion
        /// is done.
        /// </summary>
        [DispId(20)]
        void getPath(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int path, 
                    [Out] out int is_contact);
        
        [DispId(21)]
        int getCurveCount(
                    [In] int obj);
        
        /// <summary>
        /// The is_arc result can steer the caller toward Arc below, which takes an integer of the
        /// same kind as curve.
        /// </summary>
        [DispId(22)]
        void getCurve(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int curve, 
                    [Out] out int is_arc);
        
        [DispId(23)]
        int getAxisCount(
                    [In] int obj);
        
        [DispId(24)]
        void getAxis(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int axis_id);
        
        /// <summary>
        /// startPoint returns one coordinate triple as three separate doubles rather than a
        /// structure, so no struct marshaling layout is involved.
        /// </summary>
        [DispId(25)]
        void startPoint(
                    [In] int obj, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);
        
        [DispId(26)]
        int getPointCount(
                    [In] int poly);
        
        [DispId(27)]
        void getPoint(
                    [In] int poly, 
                    [In] int index, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        /// <summary>
        /// This member carries DispId 144 but sits between DispIds 27 and 28. Its vtable slot comes
        /// from where it is declared, not from the number. Moving it would shift the slot of every
        /// later method for early-bound callers, while late-bound callers would be unaffected.
        /// </summary>
        [DispId(144)]
        void getPointId(
                    [In] int poly, 
                    [In] int index, 
                    [Out] out int point_id);
        
        /// <summary>
        /// Arc returns new_x, new_y and new_z, then a centre cx, cy, cz, a radius, and ccw as an
        /// int. All nine values come back through out parameters in that positional order.
        /// </summary>
        [DispId(28)]
        void Arc(
                    [In] int Arc, 
                    [Out] out double new_x, 
                    [Out] out double new_y, 
                    [Out] out double new_z, 
                    [Out] out double cx, 
                    [Out] out double cy, 
                    [Out] out double cz, 
                    [Out] out double radius, 
                    [Out] out int ccw);

        /// <summary>
        /// DispId 145 is another out-of-sequence number. As with getPointId, its position here, not
        /// its number, fixes its vtable slot.
        /// </summary>
        [DispId(145)]
        void getToolpathTechnologyId(
                    [In] int obj, 
                    [Out] out int tech_id);

        /// <summary>
        /// feed and speed come back as ints, while positions elsewhere are doubles. is_rapid and
        /// coolant_on are ints tested as numbers.
        /// </summary>
        [DispId(29)]
        void getToolpathTechnology(
                    [In] int obj, 
                    [Out] out int feed, 
                    [Out] out int speed, 
                    [Out] out int is_rapid, 
                    [Out] out int coolant_on);
        
        /// <summary>
        /// getToolCount returns its count as the retval and getTool takes a plain index.
        /// getToolByNumber, getToolById and getToolByIdentifier look a tool up by an int or by a
        /// BSTR key, and each returns the result as an int.
        /// </summary>
        [DispId(30)]
        int getToolCount();
        
        [DispId(31)]
        int getTool([In] int index);
        
        [DispId(32)]
        int getToolByNumber([In] int number);
        
        [DispId(33)]
        int getToolById([In, MarshalAs(UnmanagedType.BStr)] string its_id);
        
        [DispId(34)]
        int getToolByIdentifier([In, MarshalAs(UnmanagedType.BStr)] string identifier);

        /// <summary>
        /// getToolParams returns the tool's string id and seven ints in one call. The Get and get
        /// methods that follow each return a single value through retval, which costs one COM round
        /// trip per value.
        /// </summary>
        [DispId(35)]
        void getToolParams(
                    [In] int obj, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string its_id, 
                    [Out] out int tool_diameter, 
                    [Out] out int tool_radius, 
                    [Out] out int horizontal_distance, 
                    [Out] out int vertical_distance, 
                    [Out] out int tip_hangle, 
                    [Out] out int angle, 
                    [Out] out int height);
        
        [DispId(36)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolIdentifier([In] int obj);
        
        [DispId(37)]
        int GetToolDiameter([In] int obj);
        
        [DispId(38)]
        int GetToolCornerRadius([In] int obj);
        
        [DispId(39)]
        int GetToolHorizontalDistance([In] int obj);
        
        [DispId(40)]
        int getToolVeritcalDistance([In] int obj);
        
        [DispId(41)]
        int GetToolAngle([In] int obj);
        
        [DispId(42)]
        int getToolHeight([In] int obj);

        /// <summary>
        /// getToolCAMInfo and getToolCAMIdentifier are two call shapes for a string keyed by obj,
        /// one through an out parameter and one through the return value. Both arrive as BSTRs.
        /// </summary>
        [DispId(43)]
        void getToolCAMInfo(
                    [In] int obj, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string identifier);
        
        [DispId(44)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getToolCAMIdentifier([In] int obj);
        
        /// <summary>
        /// getFaceCount and getFace form another count and indexed getter pair, with the face
        /// returned as an int face_id.
        /// </summary>
        [DispId(45)]
        int getFaceCount([In] int obj);
        
        [DispId(46)]
        void getFace(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int face_id);
        
        /// <summary>
        /// location returns one int ax followed by an x, y, z triple of doubles.
        /// </summary>
        [DispId(47)]
        void location(
                    [In] int obj, 
                    [Out] out int ax, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        /// <summary>
        /// The feature getinfo methods share a layout. obj goes in; identifiers and dimensions such
        /// as depth, length and width come back as ints; a placement x, y, z triple comes back as
        /// doubles. The closed and open pocket variants also report num_boss.
        /// </summary>
        [DispId(48)]
        void getinfoClosedPocket(
                    [In] int obj, 
                    [Out] out int path_id, 
                    [Out] out int depth, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z, 
                    [Out] out int num_boss);

        [DispId(49)]
        void getinfoClosedRectangularPocket(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int length, 
                    [Out] out int width, 
                    [Out] out int orthogonal_radius, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(50)]
        void getinfoOpenRectangularPocket(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int length, 
                    [Out] out int width, 
                    [Out] out int orthogonal_radius, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(51)]
        void getinfoStep(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int profile_angle, 
                    [Out] out int profile_radius, 
                    [Out] out int tilt_angle, 
                    [Out] out int depth, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(52)]
        void getinfoSlot(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int start_id, 
                    [Out] out int end_id, 
                    [Out] out int depth, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);
        
        [DispId(53)]
        void getinfoSlotEnd(
                    [In] int obj, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string type, 
                    [Out] out int first_radius, 
                    [Out] out int second_radius);

        /// <summary>
        /// Here width comes back as a double, while getinfoRoundedUProfile below returns width as
        /// an int. Callers must use the type each signature declares.
        /// </summary>
        [DispId(54)]
        void getinfoSquareUProfile(
                    [In] int obj, 
                    [Out] out double width, 
                    [Out] out int first_radius, 
                    [Out] out int first_angle, 
                    [Out] out int second_radius, 
                    [Out] out int second_angle);

        [DispId(55)]
        void getinfoRoundedUProfile(
                    [In] int obj, 
                    [Out] out int width);

        /// <summary>
        /// The chamfer and edge-round getters return the ids of the faces involved alongside int
        /// offsets, angles or radii. Each face id can be passed on as an int argument.
        /// </summary>
        [DispId(56)]
        void getinfoChamfer(
                    [In] int obj, 
                    [Out] out int chamfer_face_id, 
                    [Out] out int first_face_offset, 
                    [Out] out int first_face_angle, 
                    [Out] out int first_face_id, 
                    [Out] out int second_face_id);

        [DispId(57)]
        void getinfoEdgeRound(
                    [In] int obj, 
                    [Out] out int edge_round_face_id, 
                    [Out] out int radius, 
                    [Out] out int first_face_offset, 
                    [Out] out int first_face_id, 
                    [Out] out int second_face_offset, 
                    [Out] out int second_face_id);
        
        /// <summary>
        /// getFaceEdgePointCount bounds the index for getFaceEdgePoint, which returns two
        /// coordinate triples per index through six doubles.
        /// </summary>
        [DispId(58)]
        int getFaceEdgePointCount([In] int obj);
        
        [DispId(59)]
        void getFaceEdgePoint(
                    [In] int shape_obj, 
                    [In] int index, 
                    [Out] out double x1, 
                    [Out] out double y1, 
                    [Out] out double z1, 
                    [Out] out double x2, 
                    [Out] out double y2, 
                    [Out] out double z2);
        
        /// <summary>
        /// is_ok and is_plane are int flags, and loop_count is an int. Three triples of doubles
        /// follow: x, y, z, then i, j, k, then a, b, c. getinfoCylindricalFace below uses exactly
        /// the same shape with is_cyl.
        /// </summary>
        [DispId(60)]
        void validatePlanarFace(
                    [In] int rep_obj, 
                    [Out] out int is_ok, 
                    [Out] out int is_plane, 
                    [Out] out int loop_count, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z, 
                    [Out] out double i, 
                    [Out] out double j, 
                    [Out] out double k, 
                    [Out] out double a, 
                    [Out] out double b, 
                    [Out] out double c);
        
        [DispId(61)]
        void getinfoCylindricalFace(
                    [In] int fr, 
                    [Out] out int is_ok, 
                    [Out] out int is_cyl, 
                    [Out] out int loop_count, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z, 
                    [Out] out double i, 
                    [Out] out double j, 
                    [Out] out double k, 
                    [Out] out double a, 
                    [Out] out double b, 
                    [Out] out double c);

        /// <summary>
        /// radius is the only double input anywhere in this interface. Every other input is an int,
        /// a uint or a BSTR, so callers must pass a floating-point value here.
        /// </summary>
        [DispId(62)]
        void getinfoCylindricalEdges(
                    [In] int fr, 
                    [In] double radius, 
                    [Out] out int is_ok, 
                    [Out] out double x1, 
                    [Out] out double y1, 
                    [Out] out double z1, 
                    [Out] out double x2, 
                    [Out] out double y2, 
                    [Out] out double z2, 
                    [Out] out double x3, 
                    [Out] out double y3, 
                    [Out] out double z3, 
                    [Out] out double x4, 
                    [Out] out double y4, 
                    [Out] out double z4);

        /// <summary>
        /// The circular, path, flat, through and radiused pocket getters keep the same ordering:
        /// identifiers first, int dimensions next, then double coordinates.
        /// </summary>
        [DispId(63)]
        void getinfoClosedCircularPocket(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int diameter, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(64)]
        void getinfoClosedPathPocket(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(65)]
        void getinfoPocketFlatBottom(
                    [In] int obj, 
                    [Out] out int bottom_id, 
                    [Out] out int planar_radius);

        [DispId(66)]
        void getinfoPocketThroughBottom(
                    [In] int obj, 
                    [Out] out int bottom_id);

        [DispId(67)]
        void getinfoPocketRadiusedBottom(
                    [In] int obj, 
                    [Out] out int bottom_id, 
                    [Out] out int radius, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(68)]
        void getinfoOpenPocket(
                    [In] int obj, 
                    [Out] out int path_id, 
                    [Out] out int depth, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z, 
                    [Out] out int num_boss);

        [DispId(69)]
        void getinfoOpenPathPocket(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        /// <summary>
        /// The partial circular pocket adds radius and sweep_angle as ints before the placement
        /// triple.
        /// </summary>
        [DispId(70)]
        void getinfoOpenPartialCircularPocket(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int radius, 
                    [Out] out int sweep_angle, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        /// <summary>
        /// getinfoRoundHole returns the hole's profile, depth, diameter and placement. The hole
        /// getters below return the taper angle, the start and end profiles, and the different
        /// bottom kinds for an obj.
        /// </summary>
        [DispId(71)]
        void getinfoRoundHole(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int diameter, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        /// <summary>
        /// DispId 146 is declared among the 70s. Its vtable slot falls between getinfoRoundHole and
        /// getinfoProfileAtStart, which is why declaration order here must not be changed.
        /// </summary>
        [DispId(146)]
        void getinfoHoleTaperAngle(
                    [In] int obj, 
                    [Out] out int ret);

        [DispId(72)]
        void getinfoProfileAtStart(
                    [In] int obj, 
                    [Out] out int profile_at_start);

        [DispId(73)]
        void getinfoProfileAtEnd(
                    [In] int obj, 
                    [Out] out int profile_at_end);

        [DispId(74)]
        void getinfoHoleThroughBottom(
                    [In] int obj, 
                    [Out] out int bottom_id);

        [DispId(75)]
        void getinfoHoleFlatBottom(
                    [In] int obj, 
                    [Out] out int bottom_id);

        /// <summary>
        /// Each bottom getter returns a bottom_id plus whatever sizes that bottom kind needs: none,
        /// a radius, a corner radius, or a tip angle and tip radius.
        /// </summary>
        [DispId(76)]
        void getinfoHoleSphericalBottom(
                    [In] int obj, 
                    [Out] out int bottom_id, 
                    [Out] out int radius);

        [DispId(77)]
        void getinfoHoleFlatWithRadiusBottom(
                    [In] int obj, 
                    [Out] out int bottom_id, 
                    [Out] out int corner_radius);

        [DispId(78)]
        void getinfoHoleConicalBottom(
                    [In] int obj, 
                    [Out] out int bottom_id, 
                    [Out] out int tip_angle, 
                    [Out] out int tip_radius);

        /// <summary>
        /// The outside profile getters follow the same layout as the pocket getters. Rectangular,
        /// circular, linear and partial circular variants add their own int dimensions before the
        /// x, y, z doubles.
        /// </summary>
        [DispId(79)]
        void getinfoOutsideProfile(
                    [In] int obj, 
                    [Out] out int path_id, 
                    [Out] out int depth, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(80)]
        void getinfoRectangularOutsideProfile(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int length, 
                    [Out] out int width, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(81)]
        void getinfoCircularOutsideProfile(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int diameter, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(82)]
        void getinfoClosedPathOutsideProfile(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(83)]
        void getinfoLinearOutsideProfile(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int length, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(84)]
        void getinfoPartialCircularOutsideProfile(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int radius, 
                    [Out] out int sweep_angle, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(85)]
        void getinfoRoundedEnd(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int radius, 
                    [Out] out int sweep_angle, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(86)]
        void getinfoOpenPathOutsideProfile(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        /// <summary>
        /// getinfoPlanarFace reports length and width as ints next to depth, in the same layout as
        /// the rectangular outside profile.
        /// </summary>
        [DispId(87)]
        void getinfoPlanarFace(
                    [In] int obj, 
                    [Out] out int profile_id, 
                    [Out] out int depth, 
                    [Out] out int length, 
                    [Out] out int width, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        /// <summary>
        /// The boss getters take an index next to obj. getNumberOfBosses and the num_boss values
        /// from the pocket getters are the counts that index is meant to stay within.
        /// </summary>
        [DispId(88)]
        void getinfoCircularBoss(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int profile_id, 
                    [Out] out int height, 
                    [Out] out int diameter, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(89)]
        void getinfoRectangularBoss(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int profile_id, 
                    [Out] out int height, 
                    [Out] out int length, 
                    [Out] out int width, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        [DispId(90)]
        void getinfoPathBoss(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int profile_id, 
                    [Out] out int height, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);

        /// <summary>
        /// Each operation getter returns a leading int flag such as is_milling, is_drilling,
        /// is_tapping, is_boring or is_reaming. The operation's parameters follow it as ints.
        /// </summary>
        [DispId(91)]
        void getinfoFreeformMillingOperation(
                    [In] int obj, 
                    [Out] out int is_milling);

        [DispId(92)]
        void getinfoPlanarMillingOperation(
                    [In] int obj, 
                    [Out] out int is_milling, 
                    [Out] out int is_rough, 
                    [Out] out int bottom_allowance, 
                    [Out] out int axial_depth);

        [DispId(93)]
        void getinfoBottomAndSideMillingOperation(
                    [In] int obj, 
                    [Out] out int is_milling, 
                    [Out] out int is_rough, 
                    [Out] out int bottom_allowance, 
                    [Out] out int side_allowance, 
                    [Out] out int axial_depth, 
                    [Out] out int radial_depth);

        [DispId(94)]
        void getinfoSideMillingOperation(
                    [In] int obj, 
                    [Out] out int is_milling, 
                    [Out] out int is_rough, 
                    [Out] out int side_allowance, 
                    [Out] out int axial_depth, 
                    [Out] out int radial_depth);

        [DispId(95)]
        void getinfoDrillingOperation(
                    [In] int obj, 
                    [Out] out int is_drilling, 
                    [Out] out int cutting_depth, 
                    [Out] out int dwell_time_bottom, 
                    [Out] out int feed_on_retract, 
                    [Out] out int previous_diameter);

        /// <summary>
        /// The multistep drilling getter extends the drilling getter's outputs with step depth,
        /// first depth, retract distance and dwell time at each step. All ten outputs are ints.
        /// </summary>
        [DispId(96)]
        void getinfoMultistepDrillingOperation(
                    [In] int obj, 
                    [Out] out int is_multistep_drilling, 
                    [Out] out int cutting_depth, 
                    [Out] out int dwell_time_bottom, 
                    [Out] out int feed_on_retract, 
                    [Out] out int previous_diameter, 
                    [Out] out int depth_of_step, 
                    [Out] out int first_depth, 
                    [Out] out int retract_distance, 
                    [Out] out int dwell_time_step);

        [DispId(97)]
        void getinfoTappingOperation(
                    [In] int obj, 
                    [Out] out int is_tapping, 
                    [Out] out int cutting_depth, 
                    [Out] out int compensation_chuck_required, 
                    [Out] out int dwell_time_bottom, 
                    [Out] out int feed_on_retract, 
                    [Out] out int previous_diameter);

        /// <summary>
        /// The boring and reaming getters have identical shapes. A waiting position comes back as
        /// three doubles between int parameters.
        /// </summary>
        [DispId(98)]
        void getinfoBoringOperation(
                    [In] int obj, 
                    [Out] out int is_boring, 
                    [Out] out int cutting_depth, 
                    [Out] out int dwell_time_bottom, 
                    [Out] out int feed_on_retract, 
                    [Out] out int previous_diameter, 
                    [Out] out double waiting_x, 
                    [Out] out double waiting_y, 
                    [Out] out double waiting_z, 
                    [Out] out int depth_of_test_cut);

        [DispId(99)]
        void getinfoReamingOperation(
                    [In] int obj, 
                    [Out] out int is_reaming, 
                    [Out] out int cutting_depth, 
                    [Out] out int dwell_time_bottom, 
                    [Out] out int feed_on_retract, 
                    [Out] out int previous_diameter, 
                    [Out] out double waiting_x, 
                    [Out] out double waiting_y, 
                    [Out] out double waiting_z, 
                    [Out] out int depth_of_test_cut);
        
        /// <summary>
        /// getFeedSpeed, getCoolant, getOperationType, getSecurityPlane and getRetractPlane each
        /// return one or two values for an obj. getSecurityPlane's z_value is a double, while
        /// getRetractPlane's value is an int.
        /// </summary>
        [DispId(100)]
        void getFeedSpeed(
                    [In] int obj, 
                    [Out] out int feed, 
                    [Out] out int speed);
        
        [DispId(101)]
        void getCoolant(
                    [In] int obj, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string coolant);
        
        /// <summary>
        /// getOperationType takes an index alongside wp_obj and returns the type as a BSTR string
        /// rather than an int code.
        /// </summary>
        [DispId(102)]
        void getOperationType(
                    [In] int wp_obj, 
                    [In] int index, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string type);
        
        [DispId(103)]
        void getSecurityPlane(
                    [In] int obj, 
                    [Out] out double z_value);
        
        [DispId(104)]
        void getRetractPlane(
                    [In] int obj, 
                    [Out] out int value);

        /// <summary>
        /// The rawpiece getters take no input. Each returns a name, an int wp_id, a placement
        /// triple and int dimensions for the one rawpiece of its kind.
        /// </summary>
        [DispId(105)]
        void getinfoBlockRawpiece(
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name, 
                    [Out] out int wp_id, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z, 
                    [Out] out int length, 
                    [Out] out int width, 
                    [Out] out int height);

        [DispId(106)]
        void getinfoCylinderRawpiece(
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name, 
                    [Out] out int wp_id, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z, 
                    [Out] out int diameter, 
                    [Out] out int length);
        
        /// <summary>
        /// getMaterial returns a single name and wp_id. GetMaterialCount and getRawpieceMaterial
        /// give indexed access to a list of materials.
        /// </summary>
        [DispId(107)]
        void getMaterial(
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name, 
                    [Out] out int wp_id);
        
        [DispId(108)]
        int GetMaterialCount();
        
        [DispId(109)]
        void getRawpieceMaterial(
                    [In] int index, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name, 
                    [Out] out int wp_id);
        
        [DispId(110)]
        void GetRawpieceUnits(
                    [Out, MarshalAs(UnmanagedType.BStr)] out string name);
        
        /// <summary>
        /// getFeatureCount and getFeature walk features by index. Each feature_id returned is an
        /// int that the getinfo feature methods accept as obj.
        /// </summary>
        [DispId(111)]
        int getFeatureCount();
        
        [DispId(112)]
        void getFeature(
                    [In] int index, 
                    [Out] out int feature_id);
        
        [DispId(113)]
        int GetDrillPointCount(
                    [In] int obj);
        
        /// <summary>
        /// index is a uint here, unlike every other index in the interface. A caller looping from
        /// an int count must cast it. An unchecked cast of -1 becomes 4294967295, which the COM
        /// object receives as written.
        /// </summary>
        [DispId(114)]
        void GetDrillPoint(
                    [In] int obj, 
                    [In] uint index, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);
        
        /// <summary>
        /// getFeatureInCompoundCount bounds the index of getFeatureInCompound.
        /// getFeatureInCompoundLocation returns the compound's x, y, z, and its DispId of 147 is
        /// again out of sequence.
        /// </summary>
        [DispId(115)]
        int getFeatureInCompoundCount(
                    [In] int obj);

        [DispId(147)]
        void getFeatureInCompoundLocation(
                    [In] int obj, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z);
        
        [DispId(116)]
        void getFeatureInCompound(
                    [In] int obj, 
                    [In] int index, 
                    [Out] out int feature_id);
        
        [DispId(117)]
        void GetFeatureType(
                    [In] int obj, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string type);
        
        /// <summary>
        /// getPlacement returns nine doubles: a point x, y, z, then two triples i, j, k and a, b,
        /// c.
        /// </summary>
        [DispId(118)]
        void getPlacement(
                    [In] int obj, 
                    [Out] out double x, 
                    [Out] out double y, 
                    [Out] out double z, 
                    [Out] out double i, 
                    [Out] out double j, 
                    [Out] out double k, 
                    [Out] out double a, 
                    [Out] out double b, 
                    [Out] out double c);

        [DispId(119)]
        void getNumberOfBosses(
                    [In] int obj, 
                    [Out] out int number);
        
        [DispId(120)]
        void GetFeatureDepth(
                    [In] int obj, 
                    [Out] out int depth);

        /// <summary>
        /// GetPathDirection returns the path's id together with an i, j, k triple of doubles.
        /// </summary>
        [DispId(121)]
        void GetPathDirection(
                    [In] int obj, 
                    [Out] out int path_id, 
                    [Out] out double i, 
                    [Out] out double j, 
                    [Out] out double k);
        
        [DispId(122)]
        void GetFeatureID(
                    [In] int obj, 
                    [Out] out int feature_id);
        
        [DispId(123)]
        void getFeaturePathProfile(
                    [In] int obj, 
                    [Out] out int profile_id);
        
        [DispId(124)]
        void getMillingType(
                    [In] int obj, 
                    [Out, MarshalAs(UnmanagedType.BStr)] out string type);

        /// <summary>
        /// is_finish and is_rough come back as two separate int flags rather than a single combined
        /// value.
        /// </summary>
        [DispId(125)]
        void getinfoFinishOrRough(
                    [In] int obj, 
                    [Out] out int is_finish, 
                    [Out] out int is_rough);
        
        [DispId(126)]
        void getProfileZCoordinate(
                    [In] int obj, 
                    [Out] out double z);

        [DispId(127)]
        void getMillingParameters(
                    [In] int obj, 
                    [Out] out int bottom_allowance, 
                    [Out] out int side_allowance, 
                    [Out] out int axial_depth, 
                    [Out] out int radial_depth);
        
        /// <summary>
        /// getLengthValue carries DispId 129 but is declared before getValue with DispId 128, so it
        /// sits in the earlier vtable slot. Swapping the two declarations would make early-bound
        /// calls to each run the other.
        /// </summary>
        [DispId(129)]
        double getLengthValue(
                    [In] int obj);
        
        [DispId(128)]
        double getValue(
                    [In] int obj);
        
        [DispId(130)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getUnit([In] int obj);
        
        /// <summary>
        /// hasTolerance, getUpperValue, getLowerValue and getPrecision each take the same ri
        /// argument. hasTolerance and getPrecision return int retvals, while the upper and lower
        /// values are doubles.
        /// </summary>
        [DispId(131)]
        int hasTolerance([In] int ri);
        
        [DispId(132)]
        double getUpperValue([In] int ri);
        
        [DispId(133)]
        double getLowerValue([In] int ri);
        
        [DispId(134)]
        int getPrecision([In] int ri);

        /// <summary>
        /// Unlike the other count methods, getTechnologyCount delivers its count through an out
        /// parameter instead of the return value. The count bounds the index passed to
        /// getTechnology.
        /// </summary>
        [DispId(148)]
        void getTechnologyCount(
                    [Out] out int count);

        [DispId(149)]
        void getTechnology(
                    [In] int index,
                    [Out] out int tech_id,
                    [Out] out int feed,
                    [Out] out int speed);
        
        /// <summary>
        /// The filename is passed as a BSTR and asModules as a plain int. saveFile reports nothing
        /// back, and a failure reaches the caller only as an exception converted from the HRESULT.
        /// </summary>
        [DispId(135)]
        void saveFile(
                    [In, MarshalAs(UnmanagedType.BStr)] string filename, 
                    [In] int asModules);
        
        /// <summary>
        /// The unit accessors form get and set pairs for length, angle, speed and feed. Each value
        /// travels as a BSTR string, and the set methods have no return value.
        /// </summary>
        [DispId(136)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getLengthUnit();
        
        [DispId(137)]
        void setLengthUnit([In, MarshalAs(UnmanagedType.BStr)] string u);
        
        [DispId(138)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getAngleUnit();
        
        [DispId(139)]
        void setAngleUnit([In, MarshalAs(UnmanagedType.BStr)] string u);
        
        [DispId(140)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getSpeedUnit();
        
        [DispId(141)]
        void setSpeedUnit([In, MarshalAs(UnmanagedType.BStr)] string u);
        
        [DispId(142)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getFeedUnit();
        
        [DispId(143)]
        void setFeedUnit([In, MarshalAs(UnmanagedType.BStr)] string u);
    }
}
