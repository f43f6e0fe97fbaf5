/*
 * Declares the managed side of a native COM object that holds tolerance, datum, face, feature,
 * probing and tool data. Each member is an InternalCall stub: the runtime's COM interop forwards
 * the call to the native object. Ids and indexes cross as ints, strings cross as BSTRs, and
 * results come back as the return value or through out parameters. Most lookups come as a Count
 * method plus a Next method that takes the same id and an index, so callers read the count and
 * then fetch entries by index. The Plan setters that take no ids and return nothing can only act
 * on state kept inside the native object.
 */
namespace STEPNCLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes the runtime use the Guid as the interface id. Casting a
    /// runtime-callable wrapper to ITolerance therefore issues QueryInterface for it, and the cast
    /// throws InvalidCastException if the object does not support it. No InterfaceType attribute is
    /// given, so the default dual layout applies: early-bound calls go through vtable slots in
    /// declaration order, and DispIds are used only for late-bound IDispatch calls. Methods keep
    /// the default PreserveSig behaviour, so a failing HRESULT from the native side surfaces as a
    /// thrown exception rather than a return code.
    /// </summary>
    [ComImport, Guid("0ACD5E10-A049-453C-8D57-8C0E052F1B88"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITolerance
    {
        /// <summary>
        /// Under the dual layout IUnknown and IDispatch take vtable slots 0 to 6, so this first
        /// member is slot 7 and GetFaceStatus is slot 8. Inserting, removing or reordering any
        /// declaration shifts every later slot and sends early-bound calls to the wrong native
        /// method. It takes no owner id, unlike the workpiece, workplan and workingstep face counts
        /// further down, and pairs with GetFaceAllNext, which takes only an index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        int GetFaceAllCount();
        /// <summary>
        /// The returned BSTR is converted into a managed string and the native copy is released by
        /// the marshaler. A null BSTR becomes a null string, so callers comparing the status should
        /// allow for null. GetFaceStatusTolerance and GetFaceStatusTool return the same kind of
        /// status narrowed by a tolerance or tool id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFaceStatus([In] int face_id);
        /// <summary>
        /// Returns an int for a face, which fits as input to the geometry_id parameters of
        /// GetMeasureGeometryFaceCount and GetMeasureGeometryFaceNext. Those two walk the other
        /// way, from a geometry back to its faces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        int GetFaceMeasureGeometry([In] int face_id);
        /// <summary>
        /// Takes only an index with no owner id. The index is the position within the whole list
        /// sized by GetFaceAllCount, not a face id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        int GetFaceAllNext([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFaceMeasureGeometryType([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        int GetMeasureGeometryFaceCount([In] int geometry_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        int GetMeasureGeometryFaceNext([In] int geometry_id, [In] int index);
        /// <summary>
        /// DispIds here mix hex and decimal. 0x13 is 19 and the next member's 20 is 0x14, so the
        /// two are consecutive. Gaps in the DispId sequence, such as 0x1b and 0x1c after 0x1a, do
        /// not create vtable slots; only declaration order does.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)]
        int GetToleranceProbeCount([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
        int GetToleranceProbeNext([In] int tol_id, [In] int index);
        /// <summary>
        /// Six out doubles are filled by the native call alongside the string result. The parameter
        /// name admits either a probe id or a workingstep id, so the same call serves both.
        /// GetProbeSurfacePosition has the identical shape, so mixing up the two method names still
        /// compiles and returns different data.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetProbeInitialData([In] int probe_or_ws_id, out double x, out double y, out double z, out double i, out double j, out double k);
        /// <summary>
        /// Returns one double directly and a second, expected_value, through an out parameter.
        /// Callers must read both from a single call to get a matching pair.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)]
        double GetProbeResultData([In] int probe_or_ws_id, out double expected_value);
        /// <summary>
        /// Counts probes over the whole loaded data. GetProbeAllNext (DispId 0x1d) takes an index
        /// into that same global list.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)]
        int GetProbeAllCount();
        /// <summary>
        /// Probe results are written by index here, while the probe getters above take a probe or
        /// workingstep id. The int passed must be the kind of value the native side expects for an
        /// index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)]
        void PutProbeResult([In] int index, [In] double value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetProbeGrade([In] int probe_or_ws_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToleranceGrade([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        int GetProbeAllNext([In] int index);
        /// <summary>
        /// Takes nothing and returns an int, so any effect it has lives in the native object's
        /// state rather than in an argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
        int ToleranceOn();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)]
        int GetToleranceAllCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)]
        int GetToleranceAllNext([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToleranceType([In] int tol_id);
        /// <summary>
        /// Working-step, workplan and workpiece tolerance lists each have their own Count/Next
        /// pair, keyed by that owner's id. The Next method of each pair takes the same id plus an
        /// index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)]
        int GetWorkingstepToleranceCount([In] int ws_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)]
        int GetWorkingstepToleranceNext([In] int ws_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)]
        int GetWorkplanToleranceCount([In] int wp_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)]
        int GetWorkplanToleranceNext([In] int wp_id, [In] int index);
        /// <summary>
        /// GetToleranceValue returns a double directly. GetTolerancePlusMinus and
        /// GetToleranceMeasuredValue report further numbers for the same tol_id through out
        /// parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(40)]
        double GetToleranceValue([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)]
        int GetToleranceAppliedTo([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)]
        int GetDatumSurface([In] int datum_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFeatureGrade([In] int fe_id);
        /// <summary>
        /// Datums are passed as one BSTR string, not as datum ids. AddDatumToTolerance is the
        /// id-based route and adds an explicit precedence. The other Add* geometric tolerances that
        /// take a datums string share this exact signature, so swapping method names compiles and
        /// silently creates a different tolerance kind.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)]
        int AddTolerancePosition([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        /// <summary>
        /// Flatness takes no datums string. The same is true of AddToleranceCylindricity,
        /// AddToleranceRoundness and AddToleranceStraightness further down.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)]
        int AddToleranceFlatness([In] int fea_id, [In] double value);
        /// <summary>
        /// The parameters wp_id, index, wp_name, face_id, num_u_points and num_v_points are passed
        /// straight through. PlanBSplineProbing and PlanCylinderProbing have the identical
        /// signature. Because several arguments are ints in a row, swapping face_id with a point
        /// count compiles without warning.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)]
        int PlanPlaneProbing([In] int wp_id, [In] int index, [In, MarshalAs(UnmanagedType.BStr)] string wp_name, [In] int face_id, [In] int num_u_points, [In] int num_v_points);
        /// <summary>
        /// The six GetFace* members take no argument and each returns a single int. The six
        /// GetEdge* members that follow take a face_id, so an edge query needs a face id first, for
        /// example one returned here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)]
        int GetFaceTop();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)]
        int GetFaceBottom();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)]
        int GetFaceFront();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)]
        int GetFaceBack();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)]
        int GetFaceLeft();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3a)]
        int GetFaceRight();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)]
        int GetEdgeTop([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(60)]
        int GetEdgeBottom([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3d)]
        int GetEdgeFront([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3e)]
        int GetEdgeBack([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3f)]
        int GetEdgeLeft([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x40)]
        int GetEdgeRight([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x41)]
        int PlanBSplineProbing([In] int wp_id, [In] int index, [In, MarshalAs(UnmanagedType.BStr)] string wp_name, [In] int face_id, [In] int num_u_points, [In] int num_v_points);
        /// <summary>
        /// This setter and the other void Plan setters (PlanUsingZAxis, PlanUsingNormal,
        /// PlanSetDeltaUandV, PlanUsingXandY, PlanUsingXorY, PlanUsingClearAlways,
        /// PlanUsingClearAtStartEndOnly) take no ids. Whatever they set is held by the native
        /// object across calls rather than passed to any Plan*Probing method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x42)]
        void PlanSetStartClear([In] double start, [In] double clear);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x43)]
        void PlanUsingZAxis();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x44)]
        void PlanUsingNormal();
        /// <summary>
        /// Both deltas are doubles passed in the order u then v. Reversing them compiles and is not
        /// detected at the boundary.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x47)]
        void PlanSetDeltaUandV([In] double u, [In] double v);
        /// <summary>
        /// Writes all three coordinates for the probe at this index in one call. The single-axis
        /// Put methods below write x, y or z alone, with the same index parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x48)]
        void PutProbeResultXYZPos([In] int index, [In] double x, [In] double y, [In] double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x49)]
        void PutProbeResultXPos([In] int index, [In] double x);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4a)]
        void PutProbeResultYPos([In] int index, [In] double y);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4b)]
        void PutProbeResultZPos([In] int index, [In] double z);
        /// <summary>
        /// Takes no ids and returns nothing, so it acts on whatever probing state the native object
        /// currently holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4c)]
        void WorkpieceCompleteProbing();
        /// <summary>
        /// The parameter order is space_a, space_b, then reverse_ab. reverse_ab is a plain int, so
        /// no bool conversion happens at the boundary and the value arrives unchanged. The fourth
        /// parameter is spelled wp_nme here, where its sibling Plan methods say wp_name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4d)]
        int PlanPlane3PointProbing([In] int wp_id, [In] int index, [In, MarshalAs(UnmanagedType.BStr)] string wp_nme, [In] int face_id, [In] double space_a, [In] double space_b, [In] int reverse_ab);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4e)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetProbeSurfacePosition([In] int probe_or_ws_id, out double x, out double y, out double z, out double i, out double j, out double k);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4f)]
        int PlanCylinderProbing([In] int wp_id, [In] int index, [In, MarshalAs(UnmanagedType.BStr)] string wp_name, [In] int face_id, [In] int num_u_points, [In] int num_v_points);
        /// <summary>
        /// Takes the same fea_id, value and datums string as AddTolerancePosition, under a
        /// different DispId (80, which is 0x50).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(80)]
        int AddTolerancePerpendicularity([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x51)]
        int AddToleranceAngularity([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x52)]
        int AddToleranceSurfaceProfile([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        /// <summary>
        /// Returns an int and fills lower and upper through out parameters. Both outs are written
        /// by the callee and must be read after this call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x53)]
        int GetTolerancePlusMinus([In] int tol_id, out double lower, out double upper);
        /// <summary>
        /// value, plus and minus are three doubles in a row. The compiler accepts them in any
        /// order, so plus and minus must be passed in the declared sequence. The same holds for
        /// every AddToleranceSize* method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x54)]
        int AddToleranceSizeDiameter([In] int fea_id, [In] double value, [In] double plus, [In] double minus);
        /// <summary>
        /// Takes two feature ids, fea1_id then fea2_id, before value, plus and minus.
        /// AddToleranceDistanceCurved and AddToleranceDistanceAngularLocation use this same shape.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x55)]
        int AddToleranceDistanceLinear([In] int fea1_id, [In] int fea2_id, [In] double value, [In] double plus, [In] double minus);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x56)]
        void PlanUsingXandY();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x57)]
        void PlanUsingXorY();
        /// <summary>
        /// GetToleranceDatumNextLabel, GetToleranceDatumNextModifier, GetToleranceDatumNext and
        /// GetToleranceDatumNextPrecedence all take the pair (tol_id, index). One loop over this
        /// count can therefore call all four with the same pair.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5b)]
        int GetToleranceDatumCount([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5c)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToleranceDatumNextLabel([In] int tol_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5d)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToleranceDatumNextModifier([In] int tol_id, [In] int index);
        /// <summary>
        /// Returns an int and three coordinates through outs. Unlike GetMeasureGeometryPlacement,
        /// no i, j, k or a, b, c values are reported.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5e)]
        int GetFacePlacement([In] int face_id, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5f)]
        int GetToleranceDatumNext([In] int tol_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60)]
        int GetToleranceDatumNextPrecedence([In] int tol_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x61)]
        int GetToleranceFaceCount([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x62)]
        int GetToleranceFaceNext([In] int tol_id, [In] int index);
        /// <summary>
        /// GetToleranceGeometryNext with DispId 100 (0x64) follows 0x63. The next member jumps to
        /// 0x67, which again affects only late binding, not vtable order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x63)]
        int GetToleranceGeometryCount([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(100)]
        int GetToleranceGeometryNext([In] int tol_id, [In] int index);
        /// <summary>
        /// Takes a face id, a parameter name, a value and a measuring method. The four getters
        /// below read back through the face id alone.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x67)]
        int AddSurfaceTextureParameter([In] int face_id, [In, MarshalAs(UnmanagedType.BStr)] string parameter_name, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string measuring_method);
        /// <summary>
        /// This getter and the next three take only a face id with no index. Through them a face
        /// yields one name, one value, one unit and one measuring method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x68)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSurfaceTextureParameterName([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x69)]
        double GetSurfaceTextureParameterValue([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6a)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSurfaceTextureParameterValueUnit([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6b)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSurfaceTextureParameterMeasuringMethod([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6c)]
        int GetWorkpieceToleranceCount([In] int wp_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6d)]
        int GetWorkpieceToleranceNext([In] int wp_id, [In] int index);
        /// <summary>
        /// Adds or removes one face on the item named by id. AddFaceToCalloutRemoveAll clears every
        /// face for that id in one call. GetCalloutFaceCount and GetCalloutFaceNext read the
        /// resulting list.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7c)]
        void AddFaceToCalloutAdd([In] int id, [In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7d)]
        void AddFaceToCalloutRemove([In] int id, [In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7e)]
        int GetWorkpieceToleranceFaceCount([In] int wp_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7f)]
        int GetWorkpieceToleranceFaceNext([In] int wp_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x80)]
        int GetMeasureGeometryCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x81)]
        int GetMeasureGeometryNext([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(130)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMeasureGeometryType([In] int geo_id);
        /// <summary>
        /// Nine out doubles are filled in the order x, y, z, i, j, k, a, b, c. Callers must keep
        /// that order when unpacking, because every parameter is a double.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x83)]
        int GetMeasureGeometryPlacement([In] int geo_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x84)]
        double GetMeasureGeometryRadius([In] int geo_id);
        /// <summary>
        /// The Navigate members come in Count/Next pairs linking tools, tolerances, faces, features
        /// and workingsteps in both directions. Each Next takes the same id as its Count plus an
        /// index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x85)]
        int NavigateToolToToleranceCount([In] int tool_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x86)]
        int NavigateToolToToleranceNext([In] int tool_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x87)]
        int NavigateToleranceToToolCount([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x88)]
        int NavigateToleranceToToolNext([In] int tol_id, [In] int index);
        /// <summary>
        /// Returns an int and also reports two ints through outs, count and surface_id. Three
        /// results come from one call, so callers should read all three. FindCylindricalFace adds a
        /// radius before the same two outs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x89)]
        int FindPlanarFace([In] int wp_id, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, out int count, out int surface_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8a)]
        int FindCylindricalFace([In] int wp_id, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double radius, out int count, out int surface_id);
        /// <summary>
        /// The type filter is a BSTR string. The format it must follow is decided by the native
        /// side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8b)]
        int FindFeature([In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In, MarshalAs(UnmanagedType.BStr)] string type);
        /// <summary>
        /// Returns the current value as a double and reports, through outs, two ints (nominal_set
        /// and current_set) and the nominal value. PutToleranceMeasuredValue writes the current
        /// value for the same tol_id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8c)]
        double GetToleranceMeasuredValue([In] int tol_id, out int nominal_set, out int current_set, out double nominal_value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8d)]
        void PutToleranceMeasuredValue([In] int tol_id, [In] double current_value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8e)]
        int NavigateToolToWorkingstepCount([In] int tool_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8f)]
        int NavigateToolToWorkingstepNext([In] int tool_id, [In] int index);
        /// <summary>
        /// Takes both a tolerance id and a tool id, so the count is for the pair. The matching Next
        /// needs the same two ids plus an index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x90)]
        int NavigateToleranceAndToolToWorkingstepCount([In] int tol_id, [In] int tool_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x91)]
        int NavigateToleranceAndToolToWorkingstepNext([In] int tol_id, [In] int tool_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x92)]
        int NavigateToleranceToWorkingstepCount([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x93)]
        int NavigateToleranceToWorkingstepNext([In] int tol_id, [In] int index);
        /// <summary>
        /// Takes a file name and returns a string. ExportConfiguration writes with three strings:
        /// configuration file, STEP-NC file and directory.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x94)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ImportUsingConfiguration([In, MarshalAs(UnmanagedType.BStr)] string config_file_name);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x95)]
        void ExportConfiguration([In, MarshalAs(UnmanagedType.BStr)] string config_file_name, [In, MarshalAs(UnmanagedType.BStr)] string stepnc_file_name, [In, MarshalAs(UnmanagedType.BStr)] string directory_name);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(150)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFaceStatusTolerance([In] int face_id, [In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x97)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFaceStatusTool([In] int face_id, [In] int tool_id);
        /// <summary>
        /// Like NavigateToleranceAndToolToWorkingstep*, this pair is keyed by both a tolerance id
        /// and a tool id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x9a)]
        int GetToleranceAndToolFaceCount([In] int tol_id, [In] int tool_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x9b)]
        int GetToleranceAndToolFaceNext([In] int tol_id, [In] int tool_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x9c)]
        int GetDatumCount();
        /// <summary>
        /// Returns an int and fills label and modifier through BSTR out parameters. The marshaler
        /// builds managed strings from the returned BSTRs and frees the native ones.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x9d)]
        int GetDatumNext([In] int index, [MarshalAs(UnmanagedType.BStr)] out string label, [MarshalAs(UnmanagedType.BStr)] out string modifier);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(160)]
        int GetDatumFaceCount([In] int dat_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa1)]
        int GetDatumFaceNext([In] int dat_id, [In] int index);
        /// <summary>
        /// Returns the advised length as a double and sets advice_given through an out int. Callers
        /// need that flag to tell whether the returned double carries advice. The diameter and
        /// radius advice methods behave the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa2)]
        double GetToolLengthAdvice([In] int tool_id, out int advice_given);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa3)]
        double GetToolDiameterAdvice([In] int tool_id, out int advice_given);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa4)]
        double GetToolRadiusAdvice([In] int tool_id, out int advice_given);
        /// <summary>
        /// ResetTool and ResetTolerance take no arguments and return nothing, so they act only on
        /// state held by the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa5)]
        void ResetTool();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa6)]
        void ResetTolerance();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa7)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolLengthAdviceStatus([In] int tool_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolDiameterAdviceStatus([In] int tool_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolRadiusAdviceStatus([In] int tool_id);
        /// <summary>
        /// Takes nothing and returns nothing. It is the only member named for acting on the advice
        /// reported by the GetTool*Advice methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(170)]
        void TakeToolAdvice();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xab)]
        void AddFaceToCalloutRemoveAll([In] int id);
        /// <summary>
        /// fudge_factor is passed as a double alongside the workingstep id. Its scale is set by the
        /// native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xac)]
        void AddFacesWithinThresholdToWorkingstep([In] int ws_id, [In] double fudge_factor);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xad)]
        void ExportToolStatus([In, MarshalAs(UnmanagedType.BStr)] string xml_file_name);
        /// <summary>
        /// Origin and target face lists for a tolerance each have their own Count/Next pair.
        /// GetToleranceAppliedToOrigin and GetToleranceAppliedToTarget give a single int for each
        /// side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xae)]
        int GetToleranceFaceOriginCount([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xaf)]
        int GetToleranceFaceOriginNext([In] int tol_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb0)]
        int GetToleranceFaceTargetCount([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb1)]
        int GetToleranceFaceTargetNext([In] int tol_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb2)]
        int AddToleranceCircularRunout([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb3)]
        int AddToleranceCoaxiality([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(180)]
        int AddToleranceConcentricity([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb5)]
        int AddToleranceLineProfile([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb6)]
        int AddToleranceParallelism([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb7)]
        int AddToleranceSymmetry([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb8)]
        int AddToleranceTotalRunout([In] int fea_id, [In] double value, [In, MarshalAs(UnmanagedType.BStr)] string datums);
        /// <summary>
        /// Cylindricity, roundness and straightness take just a feature id and a value, matching
        /// AddToleranceFlatness.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb9)]
        int AddToleranceCylindricity([In] int fea_id, [In] double value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xba)]
        int AddToleranceRoundness([In] int fea_id, [In] double value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xbb)]
        int AddToleranceStraightness([In] int fea_id, [In] double value);
        /// <summary>
        /// All seven AddToleranceSize* methods share fea_id, value, plus and minus, differing only
        /// in name and DispId. 190 here is 0xbe, between 0xbd and 0xbf.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xbc)]
        int AddToleranceSizeAngular([In] int fea_id, [In] double value, [In] double plus, [In] double minus);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xbd)]
        int AddToleranceSizeLength([In] int fea_id, [In] double value, [In] double plus, [In] double minus);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(190)]
        int AddToleranceSizeHeight([In] int fea_id, [In] double value, [In] double plus, [In] double minus);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xbf)]
        int AddToleranceSizeWidth([In] int fea_id, [In] double value, [In] double plus, [In] double minus);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc0)]
        int AddToleranceSizeThickness([In] int fea_id, [In] double value, [In] double plus, [In] double minus);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc1)]
        int AddToleranceSizeRadial([In] int fea_id, [In] double value, [In] double plus, [In] double minus);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc2)]
        int AddToleranceSizeCurved([In] int fea_id, [In] double value, [In] double plus, [In] double minus);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc3)]
        int AddToleranceDistanceCurved([In] int fea1_id, [In] int fea2_id, [In] double value, [In] double plus, [In] double minus);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc4)]
        int AddToleranceDistanceAngularLocation([In] int fea1_id, [In] int fea2_id, [In] double value, [In] double plus, [In] double minus);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc5)]
        int GetWorkpieceFaceCount([In] int wp_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc6)]
        int GetWorkpieceFaceNext([In] int wp_id, [In] int index);
        /// <summary>
        /// AddDatum, AddDatumMax and AddDatumLeast take a label and a face id. The *Target variants
        /// take a label and a target id instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc7)]
        int AddDatum([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(200)]
        int AddDatumMax([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int face_id);
        /// <summary>
        /// Looks a datum up by its BSTR label and returns an int. The datum's modifier comes back
        /// through a BSTR out parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc9)]
        int GetDatumUsingLabel([In, MarshalAs(UnmanagedType.BStr)] string label, [MarshalAs(UnmanagedType.BStr)] out string modifier);
        /// <summary>
        /// Links a datum to a tolerance with an int precedence. AddDatumToToleranceRemove and
        /// AddDatumToToleranceRemoveAll undo the link for one datum or for every datum on the
        /// tolerance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xca)]
        void AddDatumToTolerance([In] int tol_id, [In] int dat_id, [In] int precedence);
        /// <summary>
        /// Same shape as GetToleranceMeasuredValue: a double result plus nominal_set, current_set
        /// and nominal_value outs. The matching PutToolCurrent* methods write only the current
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xcb)]
        double GetToolCurrentDiameter([In] int tl_id, out int nominal_set, out int current_set, out double nominal_value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xcc)]
        double GetToolCurrentRadius([In] int tl_id, out int nominal_set, out int current_set, out double nominal_value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xcd)]
        double GetToolCurrentLength([In] int tl_id, out int nominal_set, out int current_set, out double nominal_value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xce)]
        void PutToolCurrentLength([In] int tl_id, [In] double current_length);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xcf)]
        void PutToolCurrentDiameter([In] int tl_id, [In] double current_diameter);
        /// <summary>
        /// The parameter is named current_corner_radius, although the method name says only radius.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd0)]
        void PutToolCurrentRadius([In] int tl_id, [In] double current_corner_radius);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd1)]
        int NavigateToolToFaceCount([In] int tool_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(210)]
        int NavigateToolToFaceNext([In] int tool_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd3)]
        int NavigateFaceToToleranceCount([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd4)]
        int NavigateFaceToToleranceNext([In] int face_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd5)]
        int NavigateFaceToToolCount([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd6)]
        int NavigateFaceToToolNext([In] int face_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd7)]
        int NavigateFaceToWorkingstepCount([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd8)]
        int NavigateFaceToWorkingstepNext([In] int face_id, [In] int index);
        /// <summary>
        /// Takes a workingstep id and returns an int, so it offers a direct lookup with no count or
        /// index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd9)]
        int GetProbeFace([In] int ws_id);
        /// <summary>
        /// IsSizeDimension, IsLocationDimension, IsGeometricTolerance and IsSurfaceTextureParameter
        /// return int rather than bool, so no bool marshaling is involved and callers compare the
        /// int themselves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xda)]
        int IsSizeDimension([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xdb)]
        int IsLocationDimension([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(220)]
        int IsGeometricTolerance([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xdd)]
        int IsSurfaceTextureParameter([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xde)]
        int GetWorkingstepFaceCount([In] int ws_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xdf)]
        int GetWorkingstepFaceNext([In] int ws_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe0)]
        int GetWorkplanFaceCount([In] int wp_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe1)]
        int GetWorkplanFaceNext([In] int wp_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe2)]
        int GetToleranceAppliedToOrigin([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe3)]
        int GetToleranceAppliedToTarget([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe4)]
        int GetCalloutFaceCount([In] int ent_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe5)]
        int GetCalloutFaceNext([In] int ent_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(230)]
        int NavigateFaceToProbingCount([In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe7)]
        int NavigateFaceToProbingNext([In] int face_id, [In] int index);
        /// <summary>
        /// PlanUsingClearAlways and PlanUsingClearAtStartEndOnly take nothing and return nothing.
        /// Each is a mode switch held inside the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe8)]
        void PlanUsingClearAlways();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe9)]
        void PlanUsingClearAtStartEndOnly();
        /// <summary>
        /// Takes ten arguments. wp_id, index, ws_name and face_id come first, followed by six
        /// doubles in the order x, y, z, i, j, k. Since those six are all doubles, a misordered
        /// call compiles without complaint.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xea)]
        int PlanProbingAddPoint([In] int wp_id, [In] int index, [In, MarshalAs(UnmanagedType.BStr)] string ws_name, [In] int face_id, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xeb)]
        int GetFeatureAllCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xec)]
        int GetFeatureAllNext([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xed)]
        int GetFeatureFaceCount([In] int fea_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xee)]
        int GetFeatureFaceNext([In] int fea_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xef)]
        int NavigateToleranceToFeatureCount([In] int tol_id);
        /// <summary>
        /// Unlike every other Next method, this returns void and passes the feature id through a
        /// ref int marked [In]. The [In] attribute sets the marshaling direction, and the
        /// declaration must match the native signature for the early-bound call to line up.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(240)]
        void NavigateToleranceToFeatureNext([In] int tol_id, [In] int index, [In] ref int fea_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf1)]
        int NavigateFeatureToToleranceCount([In] int fea_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf2)]
        int NavigateFeatureToToleranceNext([In] int fea_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf3)]
        int NavigateFeatureToWorkingstepCount([In] int fea_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf4)]
        int NavigateFeatureToWorkingstepNext([In] int fea_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf5)]
        int NavigateFeatureToToolCount([In] int fea_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf6)]
        int NavigateFeatureToToolNext([In] int fea_id, [In] int index);
        /// <summary>
        /// Origin and target faces are added and removed separately for the item named by loc_id.
        /// The RemoveAll variants clear one side without touching the other.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf7)]
        void AddFaceToCalloutAddTarget([In] int loc_id, [In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf8)]
        void AddFaceToCalloutAddOrigin([In] int loc_id, [In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf9)]
        void AddFaceToCalloutRemoveOrigin([In] int loc_id, [In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(250)]
        void AddFaceToCalloutRemoveTarget([In] int loc_id, [In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xfb)]
        void AddFaceToCalloutRemoveAllTarget([In] int loc_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xfc)]
        void AddFaceToCalloutRemoveAllOrigin([In] int loc_id);
        /// <summary>
        /// Origin and target callout counts and Next methods are split in the same way. Each Next
        /// takes loc_id and an index into its own side's list.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xfd)]
        int GetCalloutFaceCountOrigin([In] int loc_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xfe)]
        int GetCalloutFaceCountTarget([In] int loc_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xff)]
        int GetCalloutFaceNextOrigin([In] int loc_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x100)]
        int GetCalloutFaceNextTarget([In] int loc_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x101)]
        void AddDatumToToleranceRemove([In] int tol_id, [In] int dat_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x102)]
        void AddDatumToToleranceRemoveAll([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x103)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDatumType([In] int dat_id);
        /// <summary>
        /// GetDatumTargetType reports a string for a target id. The Point, StraightLine, Circle and
        /// Rectangle getters below each read one shape's numbers for that same id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(260)]
        int GetDatumTargetCount([In] int dat_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x105)]
        int GetDatumTargetNext([In] int dat_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x106)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDatumTargetType([In] int target_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x107)]
        int GetDatumTargetPoint([In] int target_id, out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x108)]
        int GetDatumTargetStraightLine([In] int target_id, out double length, out double x, out double y, out double z, out double i, out double j, out double k);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x109)]
        int GetDatumTargetCircle([In] int target_id, out double diameter, out double x, out double y, out double z, out double i, out double j, out double k);
        /// <summary>
        /// Twelve out doubles in the order length, width, x, y, z, i, j, k, a, b, c.
        /// AddTargetRectangle takes the same eleven values as inputs in the same order after its
        /// wp_id. Values read here can therefore be passed across positionally.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10a)]
        int GetDatumTargetRectangle([In] int target_id, out double length, out double width, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10b)]
        int AddDatumTarget([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int target_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10c)]
        int AddDatumMaxTarget([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int target_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10d)]
        void AddTargetToDatumAdd([In] int dat_id, [In] int target_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(270)]
        void AddTargetToDatumRemove([In] int dat_id, [In] int target_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10f)]
        void AddTargetToDatumRemoveAll([In] int dat_id);
        /// <summary>
        /// AddTargetPoint, AddTargetStraightLine, AddTargetCircle and AddTargetRectangle mirror the
        /// GetDatumTarget* getters, replacing the target id with a workpiece id and the outs with
        /// inputs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x110)]
        int AddTargetPoint([In] int wp_id, [In] double x, [In] double y, [In] double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x111)]
        int AddTargetStraightLine([In] int wp_id, [In] double length, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x112)]
        int AddTargetCircle([In] int wp_id, [In] double diameter, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x113)]
        int AddTargetRectangle([In] int wp_id, [In] double length, [In] double width, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// Takes only a tolerance id and returns nothing, so any result must be read afterwards
        /// through other getters such as GetToleranceMeasuredValue.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x114)]
        void EvaluateToleranceUsingProbeResults([In] int tol_id);
        /// <summary>
        /// The export and import probe methods each take a file name and a unit string. The unit
        /// applies to the file's contents, so the same unit should be passed when a file written
        /// here is read back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x115)]
        void ExportProbeInitialData([In, MarshalAs(UnmanagedType.BStr)] string filename, [In, MarshalAs(UnmanagedType.BStr)] string unit);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x116)]
        void ImportProbeResultData([In, MarshalAs(UnmanagedType.BStr)] string filename, [In, MarshalAs(UnmanagedType.BStr)] string unit);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x117)]
        void ExportProbeResultData([In, MarshalAs(UnmanagedType.BStr)] string filename, [In, MarshalAs(UnmanagedType.BStr)] string unit);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(280)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToleranceUnit([In] int tol_id);
        /// <summary>
        /// DeleteTolerance, DeleteDatum and DeleteDatumTarget remove by id and return nothing. Ids
        /// held by the caller for the deleted item should not be reused afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x119)]
        void DeleteTolerance([In] int tol_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11a)]
        void DeleteDatum([In] int dat_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11b)]
        void DeleteDatumTarget([In] int tag_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11c)]
        int GetFaceStatusCount();
        /// <summary>
        /// Returns a status string and sets the face id through an out int. This walks every face
        /// status by index, whereas GetFaceStatus needs a face id up front.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11d)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFaceStatusNext([In] int index, out int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11e)]
        int GetWorkpieceDatumCount([In] int wp_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11f)]
        int GetWorkpieceDatumNext([In] int wp_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x120)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDatumLabel([In] int dat_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x121)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDatumModifier([In] int dat_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(290)]
        int AddDatumLeast([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int face_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x123)]
        int AddDatumLeastTarget([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int target_id);
        /// <summary>
        /// Takes two workpiece ids, each paired with a datum selection string. The reference comes
        /// first and the workpiece to move comes third.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x124)]
        void WorkpiecePlacementUsingDatum([In] int reference_wp_id, [In, MarshalAs(UnmanagedType.BStr)] string datum_select_1, [In] int move_wp_id, [In, MarshalAs(UnmanagedType.BStr)] string datum_select_2);
        /// <summary>
        /// Takes a workpiece id and six face ids in two groups of three, 1a, 1b and 1c then 2a, 2b
        /// and 2c. All are ints, so a misordered call compiles silently.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x125)]
        void WorkpiecePlacementUsingFaces([In] int wp_id, [In] int face1a_id, [In] int face1b_id, [In] int face1c_id, [In] int face2a_id, [In] int face2b_id, [In] int face2c_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x126)]
        int GetWorkpieceGeometricSetCount([In] int wp_id);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x127)]
        int GetWorkpieceGeometricSetNext([In] int wp_id, [In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x128)]
        int GetWorkpieceGeometricSetPointCount([In] int set_id);
        /// <summary>
        /// The point's coordinates come back through x, y and z outs, alongside a string return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x129)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWorkpieceGeometricSetPointNext([In] int set_id, [In] int index, out double x, out double y, out double z);
        /// <summary>
        /// Takes two ids, two double parameters and three coordinates, all as inputs, and returns
        /// nothing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12a)]
        void PickToolpath([In] int ws_id, [In] int tp_id, [In] double ws_param, [In] double tp_param, [In] double x, [In] double y, [In] double z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12b)]
        int GetWorkpieceOfTolerance([In] int tol_id);
        /// <summary>
        /// This is the last member with a DispId below 0x200. WorkplanSetupPlacementUsingFaces is
        /// declared after it, so under the dual layout its early-bound vtable slot is the one right
        /// after this member's. Late-bound calls find it by DispId 0x200, which is 512.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(300)]
        int GetWorkpieceOfDatum([In] int dat_id);

        // Members the program calls that the imported declarations left out.
        [DispId(0x200)]
        void WorkplanSetupPlacementUsingFaces([In] int wp_id, [In] int face1_id, [In] int face2_id, [In] int face3_id);
    }
}
