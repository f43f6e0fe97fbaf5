/*
 * Declares how .NET code talks to a COM component that reads a machining project. The component is
 * driven through plain integer ids rather than objects: opening a file sets the state that every
 * later call on the same reference reads. A typical walk starts at a workplan id from
 * GetMainWorkplan and goes down through workingsteps, paths, curves and points, or across to
 * features, tools, technologies and workpieces. Each level uses a Count call for a parent id and a
 * Next call for each index, and the id that comes back is passed to the next getter. Geometry and
 * parameters come back through out arguments, and status flags come back as ints.
 */
namespace STEPNCLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// COM import of a dual interface: calls go through the vtable in declaration order, so members
    /// must stay in this exact order and none may be inserted, removed or reordered; the DispIds
    /// serve late-bound callers and must match the type library.
    /// </summary>
    [Guid("3CDFDD70-64EB-4B99-9D74-E4FD2C6F543C")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IFinder
    {
        /// <summary>
        /// Strings cross as BSTRs; the interop marshaller allocates and frees them, so callers see
        /// ordinary .NET strings.
        /// </summary>
        [DispId(1)]
        void Open238([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Interop rewrites each method by default: a failing HRESULT from the component is thrown
        /// as a COMException, and the declared return is the method's retval value. So a returned
        /// int is data unless a method documents otherwise. This call takes no id, so it reads
        /// whatever project the latest open call loaded.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetProjectName();
        /// <summary>
        /// Here wp_id is a workpiece id, while calls such as GetWorkplanName also name their
        /// workplan argument wp_id. The parameter name does not tell which kind of id is expected;
        /// go by the method name.
        /// </summary>
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWorkpieceName([In] int wp_id);
        /// <summary>
        /// Returns an integer id, not an object; the id is only meaningful as an argument to other
        /// calls on this same instance.
        /// </summary>
        [DispId(4)]
        int GetMainWorkplan();
        /// <summary>
        /// Takes a workplan id such as the one from GetMainWorkplan and returns its name as a
        /// managed string.
        /// </summary>
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWorkplanName([In] int wp_id);
        /// <summary>
        /// Count and index calls come in pairs, so iterate with an index from zero up to this
        /// count, passing each index to GetWorkingstep.
        /// </summary>
        [DispId(6)]
        int GetWorkplanSize([In] int wp_id);
        /// <summary>
        /// Returns the id of the workingstep at index within the workplan. That id is the ws_id
        /// expected by the path, tool, process, operation and feature getters further down.
        /// </summary>
        [DispId(7)]
        int GetWorkingstep([In] int wp_id, [In] int index);
        /// <summary>
        /// Looks up the name by workplan and index. GetWorkingstepName2 gets the same kind of name
        /// from a ws_id already in hand.
        /// </summary>
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWorkingstepName([In] int wp_id, [In] int index);
        /// <summary>
        /// Counts the paths of one workingstep. If it returns 3, call GetWorkingstepPathNext with
        /// indexes 0, 1 and 2 to get three path ids.
        /// </summary>
        [DispId(9)]
        int GetWorkingstepPathCount([In] int ws_id);
        /// <summary>
        /// is_contact comes back as an int flag rather than a bool because the dual interface
        /// passes plain integers; treat any nonzero value as true.
        /// </summary>
        [DispId(10)]
        int GetWorkingstepPathNext([In] int ws_id, [In] int index, out int is_contact);
        /// <summary>
        /// Counts the curves of a path id from GetWorkingstepPathNext; each curve id then comes
        /// from GetPathCurveNext.
        /// </summary>
        [DispId(11)]
        int GetPathCurveCount([In] int path_id);
        /// <summary>
        /// is_arc tells the caller which reader applies to the returned curve: GetPathArc for arcs,
        /// the polyline point calls otherwise.
        /// </summary>
        [DispId(12)]
        int GetPathCurveNext([In] int path_id, [In] int index, out int is_arc);
        /// <summary>
        /// Counts the points of a curve that GetPathCurveNext did not flag as an arc.
        /// </summary>
        [DispId(13)]
        int GetPathPolylinePointCount([In] int curve_id);
        /// <summary>
        /// Writes one point into three out doubles. Out arguments need no initial value, and the
        /// caller's variables hold the component's numbers once the call returns.
        /// </summary>
        [DispId(14)]
        void GetPathPolylinePointNext([In] int curve_id, [In] int index, out double x, out double y, out double z);
        /// <summary>
        /// Returns two sets of coordinates and a radius for one curve id in a single call; ccw is
        /// an int flag like is_arc. GetPathArcAxis reads a further axis for the same curve id.
        /// </summary>
        [DispId(15)]
        void GetPathArc([In] int curve_id, out double x, out double y, out double z, out double cx, out double cy, out double cz, out double radius, out int ccw);
        /// <summary>
        /// DispIds here skip values (0x11 to 0x19, 0x24, 0x2d and others); the gaps must stay as
        /// they are, since renumbering would break late-bound callers.
        /// </summary>
        [DispId(0x10)]
        void GetPathProcess([In] int path_id, out double feed, out double RPM, out int is_rapid, out int is_coolant_on);
        /// <summary>
        /// The parameter is named ws_id, but the matching Next call takes wp_id; both are passed
        /// through as plain ints.
        /// </summary>
        [DispId(0x1a)]
        int GetFeatureFaceCount([In] int ws_id);
        /// <summary>
        /// Returns the face id at index; the argument passed is the same int that was given to
        /// GetFeatureFaceCount.
        /// </summary>
        [DispId(0x1b)]
        int GetFeatureFaceNext([In] int wp_id, [In] int index);
        /// <summary>
        /// Returns the origin of the feature's placement; GetFeatureAxisDirection and
        /// GetFeatureAxisRefDirection give the matching i,j,k and a,b,c vectors.
        /// </summary>
        [DispId(0x1c)]
        void GetFeatureAxisOrigin([In] int feature_id, out double x, out double y, out double z);
        /// <summary>
        /// DispId(30) is decimal and equals 0x1e, so this entry comes right after 0x1c and leaves
        /// 0x1d unused. Decimal and hex literals are mixed throughout, and each one names a single
        /// integer. Like the other typed feature readers, this returns an int alongside its out
        /// values and gives profile_id as a further id.
        /// </summary>
        [DispId(30)]
        int GetFeaturePocketClosedRectangular([In] int feature_id, out int profile_id, out double depth, out double length, out double width, out double orthogonal_radius, out double x, out double y, out double z);
        [DispId(0x1f)]
        int GetFeaturePocketClosedCircular([In] int feature_id, out int profile_id, out double depth, out double diameter, out double x, out double y, out double z);
        [DispId(0x20)]
        int GetFeaturePocketClosedGeneral([In] int feature_id, out int profile_id, out double depth, out double x, out double y, out double z);
        /// <summary>
        /// The pocket bottom readers (flat, radiused, through) each return one bottom form's
        /// values. GetFeaturePocketBottomType returns the form as a string, so it can pick which of
        /// them to call.
        /// </summary>
        [DispId(0x21)]
        int GetFeaturePocketBottomFlat([In] int feature_id, out int bottom_id, out double planar_radius);
        [DispId(0x22)]
        int GetFeaturePocketBottomRadiused([In] int feature_id, out int bottom_id, out double radius, out double x, out double y, out double z);
        [DispId(0x23)]
        int GetFeaturePocketBottomThrough([In] int feature_id, out int bottom_id);
        /// <summary>
        /// Open pockets return a path_id where closed pockets return a profile_id; the out order
        /// otherwise follows depth and then the x,y,z origin.
        /// </summary>
        [DispId(0x25)]
        int GetFeaturePocketOpenGeneral([In] int feature_id, out int path_id, out double depth, out double x, out double y, out double z);
        [DispId(0x26)]
        int GetFeaturePocketOpenCircular([In] int feature_id, out int path_id, out double depth, out double radius, out double sweep_angle, out double x, out double y, out double z);
        /// <summary>
        /// Returns hole_id as an out value. GetFeatureHoleTaperAngle and GetFeatureHoleBottomType
        /// take an id named hole_id.
        /// </summary>
        [DispId(0x27)]
        int GetFeatureHole([In] int feature_id, out int hole_id, out double depth, out double diameter, out double x, out double y, out double z);
        /// <summary>
        /// DispId(40) is 0x28, so it follows 0x27 directly. The hole bottom readers that follow
        /// differ only in the extra doubles each form carries.
        /// </summary>
        [DispId(40)]
        int GetFeatureHoleBottomThrough([In] int feature_id, out int bottom_id);
        [DispId(0x29)]
        int GetFeatureHoleBottomFlat([In] int feature_id, out int bottom_id);
        [DispId(0x2a)]
        int GetFeatureHoleBottomFlatWithRadius([In] int feature_id, out int bottom_id, out double corner_radius);
        [DispId(0x2b)]
        int GetFeatureHoleBottomSpherical([In] int feature_id, out int bottom_id, out double radius);
        /// <summary>
        /// Returns two doubles for a conical bottom, while the spherical form returns one radius
        /// and the flat-with-radius form one corner radius.
        /// </summary>
        [DispId(0x2c)]
        int GetFeatureHoleBottomConical([In] int feature_id, out int bottom_id, out double tip_angle, out double tip_radius);
        /// <summary>
        /// Outside-profile readers mirror the closed-pocket readers, but the rectangular one has no
        /// orthogonal_radius; code shared between the two families must not assume equal out lists.
        /// </summary>
        [DispId(0x2e)]
        int GetFeatureOutsideProfileClosedRectangular([In] int feature_id, out int profile_id, out double depth, out double length, out double width, out double x, out double y, out double z);
        [DispId(0x2f)]
        int GetFeatureOutsideProfileClosedCircular([In] int feature_id, out int profile_id, out double depth, out double diameter, out double x, out double y, out double z);
        [DispId(0x30)]
        int GetFeatureOutsideProfileClosedGeneral([In] int feature_id, out int profile_id, out double depth, out double x, out double y, out double z);
        [DispId(0x31)]
        int GetFeatureOutsideProfileOpenGeneral([In] int feature_id, out int profile_id, out double depth, out double x, out double y, out double z);
        /// <summary>
        /// DispId(50) equals 0x32. The open linear profile has a length but no width.
        /// </summary>
        [DispId(50)]
        int GetFeatureOutsideProfileOpenLinear([In] int feature_id, out int profile_id, out double depth, out double length, out double x, out double y, out double z);
        [DispId(0x33)]
        int GetFeatureOutsideProfileOpenCircular([In] int feature_id, out int profile_id, out double depth, out double radius, out double sweep_angle, out double x, out double y, out double z);
        /// <summary>
        /// Planar face has the same out list as GetFeatureOutsideProfileClosedRectangular, so the
        /// same local variables can receive either.
        /// </summary>
        [DispId(0x34)]
        int GetFeaturePlanarFace([In] int feature_id, out int profile_id, out double depth, out double length, out double width, out double x, out double y, out double z);
        /// <summary>
        /// Boss readers take an index as well as the feature id; the count to iterate up to comes
        /// from GetFeatureBossCount.
        /// </summary>
        [DispId(0x35)]
        int GetFeatureBossRectangular([In] int feature_id, [In] int index, out int profile_id, out double height, out double length, out double width, out double x, out double y, out double z);
        /// <summary>
        /// Takes the same index as GetFeatureBossRectangular. Which of the three boss readers fits
        /// a given index is reported as a string by GetFeatureBossType(feature_id, index).
        /// </summary>
        [DispId(0x36)]
        int GetFeatureBossCircular([In] int feature_id, [In] int index, out int profile_id, out double height, out double diameter, out double x, out double y, out double z);
        [DispId(0x37)]
        int GetFeatureBossGeneral([In] int feature_id, [In] int index, out int profile_id, out double height, out double x, out double y, out double z);
        /// <summary>
        /// Returns the tool number as a string; GetToolNumberAsNumber returns it as an int for the
        /// same ws_id.
        /// </summary>
        [DispId(0x38)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolNumber([In] int ws_id);
        /// <summary>
        /// value_set reports whether the tool attribute is present; the returned double should only
        /// be used when it is nonzero. The same pattern holds for the other tool getters with
        /// value_set.
        /// </summary>
        [DispId(0x39)]
        double GetToolDiameter([In] int ws_id, out int value_set);
        /// <summary>
        /// Same pattern as GetToolDiameter: read the double only after checking value_set.
        /// </summary>
        [DispId(0x3a)]
        double GetToolCornerRadius([In] int ws_id, out int value_set);
        [DispId(0x3b)]
        double GetToolHorizontalDistance([In] int ws_id, out int value_set);
        [DispId(60)]
        double GetToolVerticalDistance([In] int ws_id, out int value_set);
        [DispId(0x3d)]
        double GetToolAngle([In] int ws_id, out int value_set);
        /// <summary>
        /// Keyed by ws_id, while later tool getters such as GetToolOverallAssemblyLength are keyed
        /// by a tool id.
        /// </summary>
        [DispId(0x3e)]
        double GetToolLength([In] int ws_id, out int value_set);
        /// <summary>
        /// Reset and OpenNewProject change the state every previously returned id refers to, so ids
        /// from before these calls should not be reused.
        /// </summary>
        [DispId(0x3f)]
        void Reset();
        [DispId(0x40)]
        void OpenNewProject([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Returns a plain double with no presence flag, unlike the tool getters, so a missing
        /// value cannot be told apart from a returned number.
        /// </summary>
        [DispId(0x41)]
        double GetProcessRetractPlane([In] int ws_id);
        /// <summary>
        /// Takes no id, so it reads the rawpiece of the current project. GetRawpieceShape and
        /// GetRawpieceCylinderAsBlock use the same six-double out layout.
        /// </summary>
        [DispId(0x42)]
        int GetRawpieceBlock(out double x, out double y, out double z, out double length, out double width, out double height);
        [DispId(0x43)]
        int GetRawpieceCylinder(out double x, out double y, out double z, out double length, out double diameter);
        [DispId(0x44)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMaterialName([In] int wp_id);
        /// <summary>
        /// Drilling reads four doubles; GetOperationMultistepDrilling returns these same four first
        /// and then four step values.
        /// </summary>
        [DispId(0x45)]
        int GetOperationDrilling([In] int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter);
        [DispId(70)]
        int GetOperationMultistepDrilling([In] int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter, out double depth_of_step, out double first_depth, out double retract_distance, out double dwell_time_step);
        /// <summary>
        /// Tapping puts the int chuck_required second, so the doubles after it are shifted one
        /// place compared with GetOperationDrilling.
        /// </summary>
        [DispId(0x47)]
        int GetOperationTapping([In] int ws_id, out double cutting_depth, out int chuck_required, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter);
        /// <summary>
        /// Clearance plane, retract plane and process feed come back as bare doubles for a ws_id.
        /// </summary>
        [DispId(0x48)]
        double GetProcessClearancePlane([In] int ws_id);
        [DispId(0x49)]
        double GetProcessFeed([In] int ws_id);
        /// <summary>
        /// GetToolIdentifier, GetToolNumber and GetToolPartName each return a different string for
        /// the same ws_id.
        /// </summary>
        [DispId(0x4a)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolIdentifier([In] int ws_id);
        [DispId(0x4b)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWorkingstepName2([In] int ws_id);
        /// <summary>
        /// Counts every tool in the project without a parent id; GetToolAllNext then maps each
        /// index to a tool id.
        /// </summary>
        [DispId(0x4c)]
        int GetToolAllCount();
        [DispId(0x4d)]
        int GetToolAllNext([In] int index);
        /// <summary>
        /// The reverse lookups take a string and return the matching tool id: one by number, one by
        /// identifier.
        /// </summary>
        [DispId(0x4e)]
        int GetToolUsingNumber([In, MarshalAs(UnmanagedType.BStr)] string id);
        [DispId(0x4f)]
        int GetToolUsingIdentifier([In, MarshalAs(UnmanagedType.BStr)] string identifier);
        /// <summary>
        /// Drill points use the same count-and-index pairing. Each GetDrillPoint call writes one
        /// x,y,z triple for the ws_id.
        /// </summary>
        [DispId(80)]
        int GetDrillPointCount([In] int ws_id);
        [DispId(0x51)]
        void GetDrillPoint([In] int ws_id, [In] int index, out double x, out double y, out double z);
        /// <summary>
        /// Speed comes back as a double, while coolant comes back as a string from the next
        /// declaration.
        /// </summary>
        [DispId(0x52)]
        double GetProcessSpeed([In] int ws_id);
        [DispId(0x53)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetProcessCoolant([In] int ws_id);
        /// <summary>
        /// 0x55 follows 0x53, leaving 0x54 unused.
        /// </summary>
        [DispId(0x55)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetRawpieceUnits();
        /// <summary>
        /// Counts the segments of a profile id such as one given out by the pocket, outside-profile
        /// or boss readers.
        /// </summary>
        [DispId(0x56)]
        int GetFeatureProfileSegmentCount([In] int profile_id);
        /// <summary>
        /// is_arc plays the same role here as in GetPathCurveNext: nonzero marks an arc segment.
        /// </summary>
        [DispId(0x57)]
        int GetFeatureProfileSegmentNext([In] int profile_id, [In] int index, out int is_arc);
        /// <summary>
        /// After Shutdown the component should not be called again through this reference.
        /// </summary>
        [DispId(0x58)]
        void Shutdown();
        /// <summary>
        /// The string returned here is the only way shown to learn which typed feature reader
        /// applies to a feature id.
        /// </summary>
        [DispId(0x59)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFeatureType([In] int feature_id);
        /// <summary>
        /// A compound id is walked with the same count-and-index pairing; each Next result is
        /// another feature id.
        /// </summary>
        [DispId(90)]
        int GetCompoundFeatureCount([In] int compound_id);
        [DispId(0x5b)]
        int GetCompoundFeatureNext([In] int compound_id, [In] int index);
        /// <summary>
        /// Gives the start point of a curve, which GetPathPolylinePointNext and GetPathArc do not
        /// return on their own.
        /// </summary>
        [DispId(0x5c)]
        void GetPathCurveStartPoint([In] int curve_id, out double x, out double y, out double z);
        /// <summary>
        /// Returns the i,j,k axis vector; the argument is named ws_id although GetFeatureAxisOrigin
        /// names its argument feature_id.
        /// </summary>
        [DispId(0x5d)]
        void GetFeatureAxisDirection([In] int ws_id, out double i, out double j, out double k);
        [DispId(0x5e)]
        void GetFeatureAxisRefDirection([In] int ws_id, out double a, out double b, out double c);
        /// <summary>
        /// Bounds the index passed to the three GetFeatureBoss readers and to GetFeatureBossType.
        /// </summary>
        [DispId(0x5f)]
        int GetFeatureBossCount([In] int ws_id);
        [DispId(0x60)]
        double GetFeatureDepth([In] int ws_id);
        /// <summary>
        /// 0x62 follows 0x60, leaving 0x61 unused. IsRough and IsFinish return ints to test as
        /// flags.
        /// </summary>
        [DispId(0x62)]
        int IsRough([In] int ws_id);
        [DispId(0x63)]
        int IsFinish([In] int ws_id);
        /// <summary>
        /// Returns all four milling values; the bottom, side and bottom-and-side variants further
        /// down return subsets of them.
        /// </summary>
        [DispId(100)]
        int GetOperationMilling([In] int ws_id, out double bottom_allowance, out double side_allowance, out double axial_depth, out double radial_depth);
        /// <summary>
        /// Returns a profile id for a workingstep; the at-start and at-end variants return other
        /// profile ids for the same ws_id.
        /// </summary>
        [DispId(0x65)]
        int GetFeatureProfile([In] int ws_id);
        [DispId(0x66)]
        double GetFeatureProfileZcoordinate([In] int profile_id);
        [DispId(0x67)]
        int GetFeatureID([In] int ws_id);
        [DispId(0x68)]
        int GetFeatureProfileAtStart([In] int ws_id);
        /// <summary>
        /// Lists every feature in the project without a parent id.
        /// </summary>
        [DispId(0x69)]
        int GetFeatureAllCount();
        [DispId(0x6a)]
        int GetFeatureAllNext([In] int index);
        /// <summary>
        /// Open224 omits [In] on its string, unlike Open238; for a BSTR passed by value,
        /// marshalling treats it as input either way.
        /// </summary>
        [DispId(0x6b)]
        void Open224([MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Returns the width and two radius-and-angle pairs of a square U profile in one call.
        /// </summary>
        [DispId(0x6c)]
        int GetFeatureProfileSquareU([In] int profile_id, out double width, out double first_radius, out double first_angle, out double second_radius, out double second_angle);
        /// <summary>
        /// Has the same out list as GetFeaturePocketClosedRectangular.
        /// </summary>
        [DispId(0x6d)]
        int GetFeaturePocketOpenRectangular([In] int feature_id, out int profile_id, out double depth, out double length, out double width, out double orthogonal_radius, out double x, out double y, out double z);
        /// <summary>
        /// Returns two further ids, start_id and end_id. GetFeatureSlotEnd takes an end_id and
        /// returns a string plus two radii.
        /// </summary>
        [DispId(110)]
        int GetFeatureSlot([In] int feature_id, out int profile_id, out int start_id, out int end_id, out double depth, out double x, out double y, out double z);
        /// <summary>
        /// Writes a direction as i,j,k from an id named fe_id, although the method name says path.
        /// </summary>
        [DispId(0x6f)]
        int GetPathDirection([In] int fe_id, out double i, out double j, out double k);
        [DispId(0x70)]
        int GetFeatureStep([In] int fe_id, out int profile_id, out double profile_angle, out double profile_radius, out double tilt_angle, out double depth, out double x, out double y, out double z);
        /// <summary>
        /// GetMaterialByIndex is declared before GetMaterialCount, but the count still bounds the
        /// index.
        /// </summary>
        [DispId(0x71)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMaterialByIndex([In] int index);
        [DispId(0x72)]
        int GetMaterialCount();
        [DispId(0x73)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFeatureSlotEnd([In] int end_id, out double first_radius, out double second_radius);
        /// <summary>
        /// The Next call comes before its Count in declaration order; both keep their slots as
        /// declared.
        /// </summary>
        [DispId(0x74)]
        int GetPathAxisNext([In] int path_id, [In] int index);
        [DispId(0x75)]
        int GetPathAxisCount([In] int path_id);
        [DispId(0x76)]
        int GetFeatureRoundedEnd([In] int feature_id, out int profile_id, out double depth, out double radius, out double sweep_angle, out double x, out double y, out double z);
        /// <summary>
        /// Returns a point and two vectors, using the x,y,z, i,j,k, a,b,c layout of other placement
        /// readers.
        /// </summary>
        [DispId(0x77)]
        int GetFeatureChamfer([In] int feature_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        /// <summary>
        /// Counts the edges of a face; each GetFaceEdgeNextPoint call then writes two points.
        /// </summary>
        [DispId(120)]
        int GetFaceEdgeCount([In] int face_id);
        [DispId(0x79)]
        void GetFaceEdgeNextPoint([In] int face_id, [In] int index, out double x1, out double y1, out double z1, out double x2, out double y2, out double z2);
        /// <summary>
        /// Both save calls write the current project to the given file name; they return nothing,
        /// so failure shows up only as an exception.
        /// </summary>
        [DispId(0x7a)]
        void SaveAsModules([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        [DispId(0x7b)]
        void SaveAsP21([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        [DispId(0x7c)]
        int GetFeatureProfileAtEnd([In] int ws_id);
        [DispId(0x7d)]
        int GetFeatureProfileRoundedU([In] int profile_id, out double width);
        /// <summary>
        /// Edge round adds a radius before the same nine placement doubles as GetFeatureChamfer.
        /// </summary>
        [DispId(0x7e)]
        int GetFeatureEdgeRound([In] int feature_id, out double radius, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        /// <summary>
        /// The radius is an input here; the four out points are written after the call.
        /// </summary>
        [DispId(0x7f)]
        int GetCylindricalFaceEdgePoints([In] int face_id, [In] double radius, out double x1, out double y1, out double z1, out double x2, out double y2, out double z2, out double x3, out double y3, out double z3, out double x4, out double y4, out double z4);
        /// <summary>
        /// Returns an id for the point rather than its coordinates.
        /// </summary>
        [DispId(0x80)]
        int GetPathPolylinePointNextID([In] int curve_id, [In] int index);
        [DispId(0x81)]
        int GetPathTechnologyID([In] int path_id);
        /// <summary>
        /// GetDesign returns a VARIANT marshalled as object; its runtime type depends on the
        /// component, so callers must check or cast it.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(130)]
        object GetDesign();
        /// <summary>
        /// Technology ids come from GetTechnologyAllNext, which also writes that technology's feed
        /// and speed in the same call.
        /// </summary>
        [DispId(0x83)]
        int GetTechnologyAllCount();
        [DispId(0x84)]
        int GetTechnologyAllNext([In] int index, out double feed, out double speed);
        [DispId(0x85)]
        int GetRawpieceShape(out double x, out double y, out double z, out double length, out double width, out double height);
        /// <summary>
        /// Links a workingstep to a tool id that can be passed to calls taking tl_id.
        /// </summary>
        [DispId(0x86)]
        int GetWorkingstepTool([In] int ws_id);
        /// <summary>
        /// Returns two hole ids, and each can be passed to GetFeatureHoleTaperAngle or
        /// GetFeatureHoleBottomType.
        /// </summary>
        [DispId(0x87)]
        int GetFeatureHoleCountersunk([In] int feature_id, out int constant_hole_id, out int taper_hole_id);
        [DispId(0x88)]
        int GetWorkingstepTechnologyCount([In] int ws_id);
        [DispId(0x89)]
        int GetWorkingstepTechnologyNext([In] int ws_id, [In] int index);
        [DispId(0x8a)]
        double GetFeatureHoleTaperAngle([In] int hole_id);
        [DispId(0x8b)]
        int GetFeatureHoleCounterbore([In] int feature_id, out int small_hole_id, out int large_hole_id);
        [DispId(0x8c)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFeatureHoleBottomType([In] int hole_id);
        /// <summary>
        /// Uses the same six-double layout as GetRawpieceBlock, so code written for block sizes can
        /// read a cylindrical rawpiece as well.
        /// </summary>
        [DispId(0x8d)]
        int GetRawpieceCylinderAsBlock(out double x, out double y, out double z, out double length, out double width, out double height);
        /// <summary>
        /// Looks up a technology id from a feed and speed pair instead of an index.
        /// </summary>
        [DispId(0x8e)]
        int GetTechnologyByValue([In] double feed, [In] double speed);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x8f)]
        string GetSurfacePropertyForWorkpiece();
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x90)]
        string GetSurfacePropertyForWorkingstep([In] int ws_id);
        /// <summary>
        /// The four machine parameter getters take a workplan id and return bare doubles; each has
        /// a matching unit getter near DispId 200.
        /// </summary>
        [DispId(0x91)]
        double GetMachineParametersFeedrate([In] int wp_id);
        [DispId(0x92)]
        double GetMachineParametersSpindlePower([In] int wp_id);
        [DispId(0x93)]
        double GetMachineParametersSpindleSpeed([In] int wp_id);
        [DispId(0x94)]
        double GetMachineParametersSpindleTorque([In] int wp_id);
        /// <summary>
        /// Same value_set pattern as the earlier tool getters.
        /// </summary>
        [DispId(0x95)]
        double GetToolExpectedLife([In] int ws_id, out int value_set);
        /// <summary>
        /// Returns a string that is only meaningful when value_set is nonzero.
        /// </summary>
        [DispId(150)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolMaterial([In] int ws_id, out int value_set);
        /// <summary>
        /// Keyed by tl_id rather than ws_id.
        /// </summary>
        [DispId(0x97)]
        double GetToolOverallAssemblyLength([In] int tl_id, out int value_set);
        [DispId(0x98)]
        double GetPathDepth([In] int path_id);
        [DispId(0x99)]
        double GetPathOvercut([In] int path_id);
        /// <summary>
        /// Returns a type name as a string for a ws_id.
        /// </summary>
        [DispId(0x9a)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWorkingstepType([In] int ws_id);
        /// <summary>
        /// Takes an executable id; the Is calls further down answer the same kind of question as
        /// flags.
        /// </summary>
        [DispId(0x9b)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetExecutableType([In] int exe_id);
        /// <summary>
        /// The APIUnits calls set the units in which later numeric results are returned, so call
        /// one before reading lengths, feeds or speeds, not midway through a traversal.
        /// </summary>
        [DispId(0x9c)]
        void APIUnitsMM();
        /// <summary>
        /// Switches later numeric results to inches, where APIUnitsMM switches them to millimetres.
        /// </summary>
        [DispId(0x9d)]
        void APIUnitsInch();
        /// <summary>
        /// Pairs with GetNestedExecutableCount, which is declared much later at 0xc3. Vtable order
        /// follows declaration, not pairing, so neither may be moved next to the other.
        /// </summary>
        [DispId(0x9e)]
        int GetNestedExecutableNext([In] int wp_id, [In] int index);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x9f)]
        string GetExecutableName([In] int exe_id);
        [DispId(160)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFunctionDisplayMessage([In] int exe_id);
        /// <summary>
        /// 160 is 0xa0, so 0xa1 is unused before this 0xa2 entry.
        /// </summary>
        [DispId(0xa2)]
        void APIUnitsNative();
        /// <summary>
        /// Process features and final features of a workplan are two separate lists, each with its
        /// own count and index pair.
        /// </summary>
        [DispId(0xa3)]
        int GetWorkplanProcessFeatureCount([In] int wp_id);
        [DispId(0xa4)]
        int GetWorkplanProcessFeatureNext([In] int wp_id, [In] int index);
        [DispId(0xa5)]
        int GetWorkplanFinalFeatureCount([In] int wp_id);
        [DispId(0xa6)]
        int GetWorkplanFinalFeatureNext([In] int wp_id, [In] int index);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xa7)]
        string GetPathTrajectoryType([In] int path_id);
        /// <summary>
        /// The unit string is passed through as given; which strings the component accepts is
        /// decided by the component.
        /// </summary>
        [DispId(0xa8)]
        void APIUnitsFeed([In, MarshalAs(UnmanagedType.BStr)] string units);
        [DispId(0xa9)]
        void APIUnitsSpeed([In, MarshalAs(UnmanagedType.BStr)] string units);
        /// <summary>
        /// ContainsMilling and ContainsTurning take no id and report on the whole project as int
        /// flags.
        /// </summary>
        [DispId(170)]
        int ContainsMilling();
        [DispId(0xab)]
        int ContainsTurning();
        /// <summary>
        /// Reports the units of GetProcessFeed for the same ws_id.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xac)]
        string GetProcessFeedUnit([In] int ws_id);
        [DispId(0xad)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetProcessSpeedUnit([In] int ws_id);
        /// <summary>
        /// Tools are listed per workplan with the usual count and index pairing.
        /// </summary>
        [DispId(0xae)]
        int GetWorkplanToolCount([In] int wp_id);
        [DispId(0xaf)]
        int GetWorkplanToolNext([In] int wp_id, [In] int index);
        /// <summary>
        /// Returns a single feature id, while the final features of a workingstep come as a list.
        /// </summary>
        [DispId(0xb0)]
        int GetWorkingstepProcessFeature([In] int ws_id);
        [DispId(0xb1)]
        int GetWorkingstepFinalFeatureCount([In] int ws_id);
        [DispId(0xb2)]
        int GetWorkingstepFinalFeatureNext([In] int ws_id, [In] int index);
        /// <summary>
        /// Each Is call tests one category for an executable id. Checking an id against several of
        /// them shows which group of getters it belongs to.
        /// </summary>
        [DispId(0xb3)]
        int IsWorkingstep([In] int exe_id);
        [DispId(180)]
        int IsNcFunction([In] int exe_id);
        [DispId(0xb5)]
        int IsProgramStructure([In] int exe_id);
        [DispId(0xb6)]
        int IsWorkplan([In] int exe_id);
        /// <summary>
        /// Workpiece units are read per workpiece id; GetRawpieceUnits takes no id.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xb7)]
        string GetWorkpieceUnits([In] int wp_id);
        /// <summary>
        /// Takes no id. The overload declared near the end of the interface takes a wp_id and uses
        /// a different DispId and vtable slot, and C# picks between them by the number of
        /// arguments.
        /// </summary>
        [DispId(0xb8)]
        int GetWorkpieceShape(out double x, out double y, out double z, out double length, out double width, out double height);
        /// <summary>
        /// The argument may be either a workingstep id or a feature id.
        /// </summary>
        [DispId(0xb9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFeatureName([In] int ws_or_fe_id);
        /// <summary>
        /// Returns the tool number as an int; see GetToolNumber for the string form.
        /// </summary>
        [DispId(0xba)]
        int GetToolNumberAsNumber([In] int ws_id);
        [DispId(0xbb)]
        double GetToolTipAngle([In] int ws_id, out int value_set);
        /// <summary>
        /// The export-transform switch is component state; check GetStixExportTransformAvailable
        /// before relying on it being on.
        /// </summary>
        [DispId(0xbc)]
        void SetUseStixExportTransformOn();
        /// <summary>
        /// Turns the export-transform switch off again; the state persists until the next On or Off
        /// call.
        /// </summary>
        [DispId(0xbd)]
        void SetUseStixExportTransformOff();
        [DispId(190)]
        int GetStixExportTransformAvailable();
        /// <summary>
        /// Takes an executable id named eid and returns a description string.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xbf)]
        string GetFunctionExtendedNcDescription([In] int eid);
        /// <summary>
        /// Reads an axis for an arc curve: a point and an i,j,k direction.
        /// </summary>
        [DispId(0xc0)]
        void GetPathArcAxis([In] int curve_id, out double x, out double y, out double z, out double i, out double j, out double k);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xc1)]
        string GetFeaturePocketBottomType([In] int pocket_id);
        /// <summary>
        /// Takes the same feature id and index as the GetFeatureBoss readers.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xc2)]
        string GetFeatureBossType([In] int feature_id, [In] int index);
        [DispId(0xc3)]
        int GetNestedExecutableCount([In] int exe_id);
        /// <summary>
        /// Workplans and selectives each list their executables with their own count and index
        /// pair.
        /// </summary>
        [DispId(0xc4)]
        int GetWorkplanExecutableCount([In] int wp_id);
        [DispId(0xc5)]
        int GetSelectiveExecutableCount([In] int sl_id);
        [DispId(0xc6)]
        int GetWorkplanExecutableNext([In] int wp_id, [In] int index);
        [DispId(0xc7)]
        int GetSelectiveExecutableNext([In] int sl_id, [In] int index);
        /// <summary>
        /// The misspelling Paramaters is part of the COM method name; only the DispId and vtable
        /// slot matter at runtime, but renaming here must be matched by every caller.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(200)]
        string GetMachineParamatersFeedrateUnit([In] int wp_id);
        /// <summary>
        /// Each machine parameter unit getter returns a string for the same wp_id as its value
        /// getter.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xc9)]
        string GetMachineParametersSpindlePowerUnit([In] int wp_id);
        [DispId(0xca)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMachineParametersSpindleSpeedUnit([In] int wp_id);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xcb)]
        string GetMachineParametersSpindleTorqueUnit([In] int wp_id);
        /// <summary>
        /// Boring and reaming share an identical out list of eight doubles.
        /// </summary>
        [DispId(0xcc)]
        int GetOperationBoring([In] int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter, out double waiting_x, out double waiting_y, out double waiting_z, out double depth_of_test_cut);
        [DispId(0xcd)]
        int GetOperationReaming([In] int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter, out double waiting_x, out double waiting_y, out double waiting_z, out double depth_of_test_cut);
        /// <summary>
        /// The milling variants return subsets of GetOperationMilling's values; which one fits
        /// depends on the operation kind of the workingstep.
        /// </summary>
        [DispId(0xce)]
        int GetOperationMillingBottom([In] int ws_id, out double bottom_allowance, out double axial_depth);
        [DispId(0xcf)]
        int GetOperationMillingSide([In] int ws_id, out double side_allowance, out double axial_depth, out double radial_depth);
        [DispId(0xd0)]
        int GetOperationMillingBottomAndSide([In] int ws_id, out double bottom_allowance, out double side_allowance, out double axial_depth, out double radial_depth);
        [DispId(0xd1)]
        int GetOperationMillingFreeform([In] int ws_id);
        /// <summary>
        /// Returns the rapid flag as the result, while GetPathProcess gives it through is_rapid.
        /// </summary>
        [DispId(210)]
        int GetPathRapid([In] int path_id);
        [DispId(0xd3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPathCurveType([In] int path_id);
        /// <summary>
        /// 0xd5 follows 0xd3, leaving 0xd4 unused.
        /// </summary>
        [DispId(0xd5)]
        int GetWorkingstepTechnologyMain([In] int ws_id);
        [DispId(0xd6)]
        int IsSelective([In] int exe_id);
        /// <summary>
        /// Another executable-category flag alongside IsWorkingstep and IsSelective.
        /// </summary>
        [DispId(0xd7)]
        int IsProbingWorkingstep([In] int exe_id);
        /// <summary>
        /// Area curves form their own curve list for a path, separate from GetPathCurveCount.
        /// </summary>
        [DispId(0xd8)]
        int GetPathAreaCurveCount([In] int path_id);
        [DispId(0xd9)]
        int GetPathAreaCurveNext([In] int path_id, [In] int index);
        [DispId(0xda)]
        int GetPathAreaPolylinePointCount([In] int curve_id);
        /// <summary>
        /// The string return plus seven out doubles all come from a single COM call, so one index
        /// read gives a whole point record.
        /// </summary>
        [DispId(0xdb)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPathAreaPolylinePointNext([In] int curve_id, [In] int index, out double RC_max, out double AC_max, out double X_offset, out double Y_offset, out double RD_max, out double RD_avg, out double RD_offset);
        /// <summary>
        /// Speed override curves follow the same count, next, point count and point pattern.
        /// </summary>
        [DispId(0xdc)]
        int GetPathSpeedOverrideCurveCount([In] int path_id);
        [DispId(0xdd)]
        int GetPathSpeedOverrideCurveNext([In] int path_id, [In] int index);
        [DispId(0xde)]
        int GetPathSpeedOverridePolylinePointCount([In] int curve_id);
        /// <summary>
        /// Each override point is a single double returned directly, not three out coordinates.
        /// </summary>
        [DispId(0xdf)]
        double GetPathSpeedOverridePolylinePointNext([In] int curve_id, [In] int index);
        [DispId(0xe0)]
        int GetPathAxisPolylinePointCount([In] int curve_id);
        /// <summary>
        /// Axis points come back as i,j,k direction components.
        /// </summary>
        [DispId(0xe1)]
        void GetPathAxisPolylinePointNext([In] int curve_id, [In] int index, out double i, out double j, out double k);
        /// <summary>
        /// Returns the current value; nominal_value holds the nominal one. nominal_set and
        /// current_set indicate which of the two is present.
        /// </summary>
        [DispId(0xe2)]
        double GetToolCurrentDiameter([In] int tl_id, out int nominal_set, out int current_set, out double nominal_value);
        /// <summary>
        /// Same nominal and current pattern as GetToolCurrentDiameter.
        /// </summary>
        [DispId(0xe3)]
        double GetToolCurrentCornerRadius([In] int tl_id, out int nominal_set, out int current_set, out double nominal_value);
        [DispId(0xe4)]
        double GetToolCurrentLength([In] int tl_id, out int nominal_set, out int current_set, out double nominal_value);
        /// <summary>
        /// The directory string selects which attribute set is counted, for both the numeric and
        /// the string form.
        /// </summary>
        [DispId(0xe5)]
        int GetToolISO13399NumericAttributeCount([In] int tool_id, [In, MarshalAs(UnmanagedType.BStr)] string directory);
        [DispId(230)]
        int GetToolISO13399StringAttributeCount([In] int tool_id, [In, MarshalAs(UnmanagedType.BStr)] string directory);
        /// <summary>
        /// The attribute name is the return value and its value and type come back as out BSTRs;
        /// directory picks which set of attributes is read and must match the string passed to the
        /// corresponding Count call.
        /// </summary>
        [DispId(0xe7)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolISO13399NumericAttributeNext([In] int tool_id, [In] int index, [In, MarshalAs(UnmanagedType.BStr)] string directory, [MarshalAs(UnmanagedType.BStr)] out string value, [MarshalAs(UnmanagedType.BStr)] out string type);
        /// <summary>
        /// The string form returns only a value, without the type out argument of the numeric form.
        /// </summary>
        [DispId(0xe8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolISO13399StringAttributeNext([In] int tool_id, [In] int index, [In, MarshalAs(UnmanagedType.BStr)] string directory, [MarshalAs(UnmanagedType.BStr)] out string value);
        [DispId(0xe9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolPartName([In] int ws_id);
        /// <summary>
        /// 0xee follows 0xe9, leaving 0xea to 0xed unused.
        /// </summary>
        [DispId(0xee)]
        int GetToolProductID([In] int tl_id);
        /// <summary>
        /// One call returns both the workpiece count and the plan's name through the out BSTR.
        /// </summary>
        [DispId(0xef)]
        int GetWorkplanWorkpieceCount([In] int plan_id, [MarshalAs(UnmanagedType.BStr)] out string name);
        /// <summary>
        /// x,y,z is a placement origin, i,j,k an axis and a,b,c a reference direction, matching the
        /// layout of the other placement readers.
        /// </summary>
        [DispId(240)]
        int GetWorkplanWorkpieceNext([In] int plan_id, [In] int index, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        /// <summary>
        /// Maps a workpiece id to the id of its rawpiece.
        /// </summary>
        [DispId(0xf1)]
        int GetRawpieceOfWorkpiece([In] int wp_id);
        [DispId(0xf2)]
        int GetFunctionIndexTable([In] int exe_id);
        /// <summary>
        /// Base time, optimized time and distance are bare doubles; their units come from
        /// GetExecutableTimeUnit and GetExecutableDistanceUnit.
        /// </summary>
        [DispId(0xf3)]
        double GetExecutableBaseTime([In] int exe_id);
        [DispId(0xf4)]
        double GetExecutableOptimizedTime([In] int exe_id);
        [DispId(0xf5)]
        double GetExecutableDistance([In] int exe_id);
        [DispId(0xf6)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetExecutableTimeUnit([In] int exe_id);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xf7)]
        string GetExecutableDistanceUnit([In] int exe_id);
        /// <summary>
        /// Walks from an executable to the workplans that contain it, using a count and index pair.
        /// </summary>
        [DispId(0xf8)]
        int NavigateExecutableToWorkplanCount([In] int ex_id);
        [DispId(0xf9)]
        int NavigateExecutableToWorkplanNext([In] int ex_id, [In] int index);
        /// <summary>
        /// GetOperationDrillingStrategyStart and End return the first three and the last three of
        /// these six values separately.
        /// </summary>
        [DispId(250)]
        int GetOperationDrillingStrategy([In] int ws_id, out double reduced_cut_at_start, out double reduced_feed_at_start, out double depth_of_start, out double reduced_cut_at_end, out double reduced_feed_at_end, out double depth_of_end);
        /// <summary>
        /// The status flags are parallel to the values from GetOperationDrillingStrategy, one per
        /// parameter, saying whether each was set.
        /// </summary>
        [DispId(0xfb)]
        int GetOperationDrillingStrategyParameterStatus([In] int ws_id, out int reduced_cut_at_start, out int reduced_feed_at_start, out int depth_of_start, out int reduced_cut_at_end, out int reduced_feed_at_end, out int depth_of_end);
        /// <summary>
        /// The approach and retract families mirror each other: each plunge or air variant returns
        /// the same outs, and the plain tool-axis form has none.
        /// </summary>
        [DispId(0xfc)]
        int GetOperationMillingStrategyApproachPlungeToolaxis([In] int ws_id);
        [DispId(0xfd)]
        int GetOperationMillingStrategyApproachPlungeRamp([In] int ws_id, out double angle);
        [DispId(0xfe)]
        int GetOperationMillingStrategyApproachPlungeZigzag([In] int ws_id, out double angle, out double width);
        [DispId(0xff)]
        int GetOperationMillingStrategyApproachPlungeHelix([In] int ws_id, out double radius, out double angle);
        [DispId(0x100)]
        int GetOperationMillingStrategyApproachAirAngle([In] int ws_id, out double angle, out double travel_length);
        [DispId(0x101)]
        int GetOperationMillingStrategyApproachAirTangent([In] int ws_id, out double radius);
        [DispId(0x102)]
        int GetOperationMillingStrategyRetractPlungeToolaxis([In] int ws_id);
        [DispId(0x103)]
        int GetOperationMillingStrategyRetractPlungeRamp([In] int ws_id, out double angle);
        [DispId(260)]
        int GetOperationMillingStrategyRetractPlungeZigzag([In] int ws_id, out double angle, out double width);
        [DispId(0x105)]
        int GetOperationMillingStrategyRetractPlungeHelix([In] int ws_id, out double radius, out double angle);
        [DispId(0x106)]
        int GetOperationMillingStrategyRetractAirAngle([In] int ws_id, out double angle, out double travel_length);
        [DispId(0x107)]
        int GetOperationMillingStrategyRetractAirTangent([In] int ws_id, out double radius);
        /// <summary>
        /// The Two5d strategy calls take only a ws_id and return an int, and carry no parameters.
        /// </summary>
        [DispId(0x108)]
        int GetOperationMillingStrategyTwo5dCenterMilling([In] int ws_id);
        [DispId(0x109)]
        int GetOperationMillingStrategyTwo5dExplicitStrategy([In] int ws_id);
        [DispId(0x10a)]
        int GetOperationMillingStrategyTwo5dContourSpiral([In] int ws_id);
        [DispId(0x10b)]
        int GetOperationMillingStrategyTwo5dContourParallel([In] int ws_id);
        [DispId(0x10c)]
        int GetOperationMillingStrategyTwo5dContourBidirectional([In] int ws_id);
        [DispId(0x10d)]
        int GetOperationMillingStrategyTwo5dBidirectional([In] int ws_id);
        [DispId(270)]
        int GetOperationMillingStrategyTwo5dBidirectionalContour([In] int ws_id);
        [DispId(0x10f)]
        int GetOperationMillingStrategyTwo5dUnidirectional([In] int ws_id);
        /// <summary>
        /// Cut mode, rotation, stepover and stroke connection come back as strings rather than
        /// numeric codes.
        /// </summary>
        [DispId(0x110)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetOperationMillingStrategyTwo5dCutmode([In] int ws_id);
        [DispId(0x111)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetOperationMillingStrategyTwo5dRotationDirection([In] int ws_id);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x112)]
        string GetOperationMillingStrategyTwo5dStepoverDirection([In] int ws_id);
        [DispId(0x113)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetOperationMillingStrategyTwo5dStrokeConnection([In] int ws_id);
        /// <summary>
        /// Writes the feed direction as fi,fj,fk.
        /// </summary>
        [DispId(0x114)]
        int GetOperationMillingStrategyTwo5dFeedDirection([In] int ws_id, out double fi, out double fj, out double fk);
        [DispId(0x115)]
        int GetOperationDrillingStrategyStart([In] int ws_id, out double reduced_cut_at_start, out double reduced_feed_at_start, out double depth_of_start);
        [DispId(0x116)]
        int GetOperationDrillingStrategyEnd([In] int ws_id, out double reduced_cut_at_end, out double reduced_feed_at_end, out double depth_of_end);
        /// <summary>
        /// Uses the same nine-double placement layout as GetWorkplanWorkpieceNext.
        /// </summary>
        [DispId(0x117)]
        int GetWorkingstepToolpathOrientation([In] int ws_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        /// <summary>
        /// Workpieces and finalpieces are listed with their own project-wide count and index pairs.
        /// </summary>
        [DispId(280)]
        int GetWorkpieceCount();
        [DispId(0x119)]
        int GetWorkpieceNext([In] int index);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x11a)]
        string GetWorkpieceType([In] int wp_id);
        [DispId(0x11b)]
        int GetFinalpieceCount();
        [DispId(0x11c)]
        int GetFinalpieceNext([In] int index);
        /// <summary>
        /// These four take no id and return workpiece ids that belong to the main workplan.
        /// </summary>
        [DispId(0x11d)]
        int GetWorkpieceAsIsOfMain();
        [DispId(0x11e)]
        int GetWorkpieceToBeOfMain();
        [DispId(0x11f)]
        int GetWorkpieceFixtureOfMain();
        [DispId(0x120)]
        int GetWorkpieceDeltaOfMain();
        /// <summary>
        /// The same four roles are read per executable here, with removal in place of delta.
        /// </summary>
        [DispId(0x121)]
        int GetExecutableWorkpieceAsIs([In] int exe_id);
        [DispId(290)]
        int GetExecutableWorkpieceToBe([In] int exe_id);
        [DispId(0x123)]
        int GetExecutableWorkpieceFixture([In] int exe_id);
        [DispId(0x124)]
        int GetExecutableWorkpieceRemoval([In] int exe_id);
        /// <summary>
        /// Reference-direction curves follow the same curve and point pattern as area and axis
        /// curves, and each point is written as a,b,c.
        /// </summary>
        [DispId(0x125)]
        int GetPathReferenceDirectionCount([In] int path_id);
        [DispId(0x126)]
        int GetPathReferenceDirectionNext([In] int path_id, [In] int index);
        [DispId(0x127)]
        int GetPathReferenceDirectionPolylinePointCount([In] int curve_id);
        [DispId(0x128)]
        void GetPathReferenceDirectionPolylinePointNext([In] int curve_id, [In] int index, out double a, out double b, out double c);
        [DispId(0x129)]
        int GetWorkpieceSubAssemblyCount([In] int wp_id);
        [DispId(0x12a)]
        int GetWorkpieceSubAssemblyNext([In] int wp_id, [In] int index);
        /// <summary>
        /// The immediate variant is a separate list from GetWorkpieceSubAssemblyCount, with its own
        /// Next call.
        /// </summary>
        [DispId(0x12b)]
        int GetWorkpieceImmediateSubAssemblyCount([In] int wp_id);
        [DispId(300)]
        int GetWorkpieceImmediateSubAssemblyNext([In] int wp_id, [In] int index);
        /// <summary>
        /// Returns a plain int with no presence flag; GetToolFluteNumber reads a flute value with
        /// value_set.
        /// </summary>
        [DispId(0x12d)]
        int GetToolFluteCount([In] int ws_id);
        [DispId(0x12e)]
        int IsWorkplanWithSetup([In] int exe_id);
        /// <summary>
        /// Technologies link both ways: from technology to workingsteps here, and from workplans,
        /// executables and tools to technologies below.
        /// </summary>
        [DispId(0x12f)]
        int GetTechnologyWorkingstepCount([In] int tech_id);
        [DispId(0x130)]
        int GetTechnologyWorkingstepNext([In] int tech_id, [In] int index);
        [DispId(0x131)]
        int GetWorkplanTechnologyCount([In] int wp_id);
        [DispId(0x132)]
        int GetWorkplanTechnologyNext([In] int wp_id, [In] int index);
        [DispId(0x133)]
        int GetExecutableTechnologyCount([In] int exe_id);
        [DispId(0x134)]
        int GetExecutableTechnologyNext([In] int exe_id, [In] int index);
        [DispId(0x135)]
        int GetToolTechnologyCount([In] int tl_id);
        [DispId(310)]
        int GetToolTechnologyNext([In] int tl_id, [In] int index);
        /// <summary>
        /// Maps a feature id back to its workpiece id.
        /// </summary>
        [DispId(0x137)]
        int GetWorkpieceOfFeature([In] int fea_id);
        /// <summary>
        /// Returns several ids and a double at once; each out value is only meaningful if the int
        /// result signals success.
        /// </summary>
        [DispId(0x138)]
        int Opened238Strl(out int wp_id, out int ws_id, out int tp_id, out double d);
        /// <summary>
        /// Returns the file name tied to the current cursor position.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x139)]
        string CursorDesignFileName();
        /// <summary>
        /// The Cursor calls move between design versions held by the component; check CursorHasLeft
        /// or CursorHasRight before moving, and expect previously read ids to refer to the design
        /// that was current when they were obtained.
        /// </summary>
        [DispId(0x13a)]
        int CursorGoLeft();
        [DispId(0x13b)]
        int CursorGoRight();
        [DispId(0x13c)]
        int CursorHasLeft();
        [DispId(0x13d)]
        int CursorHasRight();
        /// <summary>
        /// Reloads the design at the cursor; ids read before it may not match what it loads.
        /// </summary>
        [DispId(0x13e)]
        void CursorRefreshDesign();
        [DispId(0x13f)]
        int CursorDesignCount();
        /// <summary>
        /// index is passed as given; valid values come from CursorDesignCount.
        /// </summary>
        [DispId(0x140)]
        int CursorGoToDesignAt([In] int index);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x141)]
        string CursorDesignNameAt([In] int index);
        /// <summary>
        /// Returns an int flag per design index.
        /// </summary>
        [DispId(0x142)]
        int CursorDesignModifiedAt([In] int index);
        /// <summary>
        /// Returns the current cursor position as an int.
        /// </summary>
        [DispId(0x143)]
        int CursorDesignAt();

        // Members the program calls that the imported declarations left out.
        [DispId(0x200)]
        double GetToolFunctionalLength([In] int tool_id, out int value_set);
        /// <summary>
        /// Keeps the value_set pattern: read the double only when value_set is nonzero. DispIds
        /// from 0x200 jump past 0x143, and the vtable slots of these members follow CursorDesignAt
        /// in declaration order.
        /// </summary>
        [DispId(0x201)]
        double GetToolCuttingEdgeAngle([In] int tool_id, out int value_set);
        [DispId(0x202)]
        double GetToolFluteLength([In] int tool_id, out int value_set);
        [DispId(0x203)]
        double GetToolThreadPitch([In] int tool_id, out int value_set);
        [DispId(0x204)]
        double GetToolThreadSize([In] int tool_id, out int value_set);
        [DispId(0x205)]
        double GetToolThreadTaperCount([In] int tool_id, out int value_set);
        [DispId(0x206)]
        double GetToolRecommendedFeed([In] int tool_id, out int value_set);
        [DispId(0x207)]
        double GetToolRecommendedSpeed([In] int tool_id, out int value_set);
        /// <summary>
        /// Returns an int value plus value_set, unlike GetToolFluteCount.
        /// </summary>
        [DispId(0x208)]
        int GetToolFluteNumber([In] int tool_id, out int value_set);
        [DispId(0x209)]
        int GetToolCoolantThroughTool([In] int tool_id, out int value_set);
        /// <summary>
        /// The return attribute is written on the same line as the signature; where it is placed
        /// does not change the marshalling.
        /// </summary>
        [DispId(0x20a)]
        [return: MarshalAs(UnmanagedType.BStr)] string GetToolHandOfCut([In] int tool_id, out int value_set);
        [DispId(0x20b)]
        [return: MarshalAs(UnmanagedType.BStr)] string GetToolMaterialStandard([In] int tool_id, out int value_set);
        [DispId(0x20c)]
        [return: MarshalAs(UnmanagedType.BStr)] string GetToolThreadFormType([In] int tool_id, out int value_set);
        [DispId(0x20d)]
        [return: MarshalAs(UnmanagedType.BStr)] string GetToolRecommendedFeedUnit([In] int tool_id, out int value_set);
        [DispId(0x20e)]
        [return: MarshalAs(UnmanagedType.BStr)] string GetToolRecommendedSpeedUnit([In] int tool_id, out int value_set);
        /// <summary>
        /// Has no value_set, so the string is returned without a presence flag.
        /// </summary>
        [DispId(0x20f)]
        [return: MarshalAs(UnmanagedType.BStr)] string GetToolType([In] int tool_id);
        /// <summary>
        /// Takes a wp_id where GetRawpieceBlock takes none, but keeps the same six-double out
        /// layout.
        /// </summary>
        [DispId(0x210)]
        int GetWorkpieceBlock([In] int wp_id, out double x, out double y, out double z, out double length, out double width, out double height);
        [DispId(0x211)]
        int GetWorkpieceCylinder([In] int wp_id, out double x, out double y, out double z, out double length, out double diameter);
        /// <summary>
        /// Overloads the earlier GetWorkpieceShape and adds a wp_id argument; the two stay apart by
        /// DispId and vtable slot.
        /// </summary>
        [DispId(0x212)]
        int GetWorkpieceShape([In] int wp_id, out double x, out double y, out double z, out double length, out double width, out double height);
        /// <summary>
        /// Returns a string whose presence is given by value_set, like GetToolMaterial.
        /// </summary>
        [DispId(0x213)]
        [return: MarshalAs(UnmanagedType.BStr)] string GetMachineParametersMachineName([In] int wp_id, out int value_set);
    }
}
