/*
 * Declares a managed COM class whose methods have no C# bodies, so every call crosses into a
 * native object that holds all of the state. Each method passes only ints, doubles and BSTR
 * strings. Integer ids that one call returns are handed to later calls, and the class itself
 * declares no fields. Most lookups come in pairs: a Count method gives the size of a set, and its
 * matching Next method fetches one member per index. The Add and Put methods create or change
 * data, and the argument-free Plan and Reset calls change settings kept inside the native object.
 * Because those settings carry no id, they can only affect calls made after them.
 */
namespace STEPNCLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// These four attributes make the runtime treat the class as a COM coclass. ComImport together
    /// with the Guid means that `new ToleranceClass()` asks COM to create the object registered
    /// under that class id, and COM raises a COMException if no such class is registered.
    /// ClassInterfaceType.None stops the runtime from building a class interface, so members are
    /// reached through ITolerance and Tolerance. The TypeLibType value 2 is the FCanCreate flag,
    /// which marks the coclass as creatable.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [GuidAttribute("171B5429-2839-4BDD-BB62-6A1A68D02A62")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComImportAttribute()]
    public class ToleranceClass : ITolerance, Tolerance {
        
        /// <summary>
        /// InternalCall with MethodCodeType.Runtime means the method has no managed body, and the
        /// runtime forwards the call to the COM object. The same pattern holds for every member
        /// below. DispId is the dispatch number used when the member is reached through IDispatch,
        /// so changing it would send late-bound calls elsewhere. This count is the bound for
        /// GetFaceAllNext (DispId 5), which is separated from it by two other face calls.
        /// </summary>
        [DispIdAttribute(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFaceAllCount();
        
        /// <summary>
        /// The BStr return means the native side allocates the string and the marshaler turns it
        /// into a managed string. [In] marks face_id as copied to the native side only.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        [DispIdAttribute(3)]
        public virtual extern string GetFaceStatus(
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Takes a single face id and returns an int. GetFaceMeasureGeometryType answers for the
        /// same face id with a string instead.
        /// </summary>
        [DispIdAttribute(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFaceMeasureGeometry([InAttribute()] int face_id);

        /// <summary>
        /// Takes an index, not a face id, and returns one face per call. Callers loop it over the
        /// range given by GetFaceAllCount. For example, a count of 4 means four calls, one per
        /// index.
        /// </summary>
        [DispIdAttribute(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFaceAllNext([InAttribute()] int index);
        
        /// <summary>
        /// Has the same single face_id input as GetFaceStatus and likewise returns a marshaled
        /// BSTR.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        [DispIdAttribute(6)]
        public virtual extern string GetFaceMeasureGeometryType(
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// This count bounds GetMeasureGeometryFaceNext. The index handed to that call is only
        /// meaningful together with the same geometry_id passed here.
        /// </summary>
        [DispIdAttribute(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetMeasureGeometryFaceCount(
                    [InAttribute()] int geometry_id);
        
        /// <summary>
        /// Both the geometry_id and the index must be supplied on every call. The native side does
        /// not remember which geometry was last counted, because the count call returns only a
        /// number.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(8)]
        public virtual extern int GetMeasureGeometryFaceNext(
                    [InAttribute()] int geometry_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// This count for one tol_id bounds the indexes given to GetToleranceProbeNext with that
        /// same tol_id.
        /// </summary>
        [DispIdAttribute(19)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceProbeCount([InAttribute()] int tol_id);
        
        /// <summary>
        /// Returns one entry per index for the given tol_id, walking the set sized by
        /// GetToleranceProbeCount.
        /// </summary>
        [DispIdAttribute(20)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceProbeNext([InAttribute()] int tol_id, [InAttribute()] int index);
        
        /// <summary>
        /// Returns a string and writes six doubles through out parameters, so the caller must pass
        /// six double variables. The values are only valid to read after the call returns. The one
        /// id parameter is named probe_or_ws_id, and GetProbeGrade, GetProbeResultData and
        /// GetProbeSurfacePosition take the same parameter.
        /// </summary>
        [DispIdAttribute(21)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetProbeInitialData(
                    [InAttribute()] int probe_or_ws_id, 
                    out double x, 
                    out double y, 
                    out double z, 
                    out double i, 
                    out double j, 
                    out double k);
                    
        /// <summary>
        /// Yields two doubles from one round trip: the return value, and expected_value through the
        /// out parameter.
        /// </summary>
        [DispIdAttribute(22)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetProbeResultData(
                    [InAttribute()] int probe_or_ws_id, 
                    out double expected_value);
        
        /// <summary>
        /// Counts over the whole native object with no id argument, and bounds GetProbeAllNext
        /// (DispId 29).
        /// </summary>
        [DispIdAttribute(23)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetProbeAllCount();
        
        /// <summary>
        /// Identifies its target by an index rather than by an id returned from another call, and
        /// writes one double. It returns nothing, so the caller gets no confirmation back through
        /// the signature.
        /// </summary>
        [DispIdAttribute(24)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PutProbeResult(
                    [InAttribute()] int index, 
                    [InAttribute()] double value);
        
        /// <summary>
        /// Returns a BSTR for the id given. It shares the probe_or_ws_id parameter with the other
        /// probe readers.
        /// </summary>
        [DispIdAttribute(25)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetProbeGrade(
                    [InAttribute()] int probe_or_ws_id);
        
        /// <summary>
        /// Is the tolerance counterpart of GetProbeGrade and takes a tol_id instead.
        /// </summary>
        [DispIdAttribute(26)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetToleranceGrade([InAttribute()] int tol_id);
                    
        /// <summary>
        /// Pairs with GetProbeAllCount. Each index yields one int, and with a count of 0 there is
        /// nothing to fetch.
        /// </summary>
        [DispIdAttribute(29)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetProbeAllNext([InAttribute()] int index);
        
        /// <summary>
        /// Takes no argument, so its int result reflects state held inside the native object rather
        /// than anything passed in.
        /// </summary>
        [DispIdAttribute(30)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int ToleranceOn();
               
        /// <summary>
        /// Counts tolerances across the whole native object. A result of 3 means callers make three
        /// GetToleranceAllNext calls, one per index.
        /// </summary>
        [DispIdAttribute(33)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceAllCount();
        
        /// <summary>
        /// Returns an int per index. Those ints are what the tol_id parameters of the other methods
        /// take.
        /// </summary>
        [DispIdAttribute(34)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceAllNext([InAttribute()] int index);
        
        /// <summary>
        /// Returns a BSTR naming the kind of tolerance for the tol_id given. The Is... methods near
        /// DispId 218 classify through ints instead.
        /// </summary>
        [DispIdAttribute(35)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetToleranceType([InAttribute()] int tol_id);
        
        /// <summary>
        /// Counts what is linked to one ws_id, and bounds GetWorkingstepToleranceNext for the same
        /// ws_id.
        /// </summary>
        [DispIdAttribute(36)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkingstepToleranceCount([InAttribute()] int ws_id);
        
        /// <summary>
        /// Needs the same ws_id that was counted, plus an index inside that count.
        /// </summary>
        [DispIdAttribute(37)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkingstepToleranceNext([InAttribute()] int ws_id, [InAttribute()] int index);
        
        /// <summary>
        /// The parameter name wp_id is shared by the Workplan and Workpiece methods, so the name
        /// alone does not say which kind of id a call expects. Going by this method's name, it
        /// expects the one used for workplans.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(38)]
        public virtual extern int GetWorkplanToleranceCount([InAttribute()] int wp_id);
        
        /// <summary>
        /// Pairs with GetWorkplanToleranceCount and takes the same wp_id with an index.
        /// </summary>
        [DispIdAttribute(39)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkplanToleranceNext([InAttribute()] int wp_id, [InAttribute()] int index);
        
        /// <summary>
        /// Returns one double for the tol_id. Size and distance tolerances also carry separate
        /// bounds, which come back through GetTolerancePlusMinus.
        /// </summary>
        [DispIdAttribute(40)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetToleranceValue([InAttribute()] int tol_id);
        
        /// <summary>
        /// Returns a single int for the tol_id. GetToleranceAppliedToOrigin and
        /// GetToleranceAppliedToTarget (DispIds 226 and 227) split the same question in two.
        /// </summary>
        [DispIdAttribute(41)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceAppliedTo([InAttribute()] int tol_id);
        
        /// <summary>
        /// Maps a datum_id to an int result, with nothing written back through parameters.
        /// </summary>
        [DispIdAttribute(42)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumSurface([InAttribute()] int datum_id);
        
        /// <summary>
        /// Returns a BSTR for a fea_id, alongside GetProbeGrade and GetToleranceGrade.
        /// </summary>
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(46)]
        public virtual extern string GetFeatureGrade([InAttribute()] int fe_id);
        
        /// <summary>
        /// Belongs to the family of tolerance adders that take a feature id, a value and a datums
        /// BSTR. The datums are passed as one string whose format is parsed natively.
        /// AddDatumToTolerance (DispId 202) links datums by id instead, with an explicit
        /// precedence.
        /// </summary>
        [DispIdAttribute(47)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddTolerancePosition(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Unlike the datum-referencing adders, this one takes only a feature id and a value.
        /// Cylindricity, roundness and straightness share the same two-argument shape.
        /// </summary>
        [DispIdAttribute(48)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceFlatness(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value);
                    
        /// <summary>
        /// PlanBSplineProbing and PlanCylinderProbing share this exact argument list, so only the
        /// method chosen differs. The two point counts are separate ints, one for each of the u and
        /// v directions. Settings made earlier through PlanSetStartClear, PlanSetDeltaUandV and the
        /// PlanUsing calls are held natively and can apply here.
        /// </summary>
        [DispIdAttribute(51)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int PlanPlaneProbing(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string wp_name, 
                    [InAttribute()] int face_id, 
                    [InAttribute()] int num_u_points, 
                    [InAttribute()] int num_v_points);
        
        /// <summary>
        /// This is the first of six argument-free calls (Top, Bottom, Front, Back, Left, Right)
        /// that each return an int. With nothing passed in, the answer depends entirely on native
        /// state.
        /// </summary>
        [DispIdAttribute(53)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFaceTop();
        
        /// <summary>
        /// Has the same argument-free shape as GetFaceTop.
        /// </summary>
        [DispIdAttribute(54)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFaceBottom();
        
        [DispIdAttribute(55)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFaceFront();
        
        [DispIdAttribute(56)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFaceBack();
        
        [DispIdAttribute(57)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFaceLeft();
        
        [DispIdAttribute(58)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFaceRight();
        
        /// <summary>
        /// This is the first of six edge lookups that each take one face_id and return an int, one
        /// per direction named by the method.
        /// </summary>
        [DispIdAttribute(59)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetEdgeTop([InAttribute()] int face_id);
        
        [DispIdAttribute(60)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetEdgeBottom([InAttribute()] int face_id);
        
        [DispIdAttribute(61)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetEdgeFront([InAttribute()] int face_id);
        
        [DispIdAttribute(62)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetEdgeBack([InAttribute()] int face_id);

        [DispIdAttribute(63)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetEdgeLeft([InAttribute()] int face_id);
        
        [DispIdAttribute(64)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetEdgeRight([InAttribute()] int face_id);
        
        /// <summary>
        /// Takes the same arguments in the same order as PlanPlaneProbing. Swapping the two point
        /// counts would change which direction receives which count.
        /// </summary>
        [DispIdAttribute(65)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int PlanBSplineProbing(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string wp_name, 
                    [InAttribute()] int face_id, 
                    [InAttribute()] int num_u_points, 
                    [InAttribute()] int num_v_points);
        
        /// <summary>
        /// Stores two doubles, start and clear, in the native object. They carry no id, so they
        /// reach every later planning call rather than one target.
        /// </summary>
        [DispIdAttribute(66)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PlanSetStartClear(
                    [InAttribute()] double start, 
                    [InAttribute()] double clear);
        
        /// <summary>
        /// This call and PlanUsingNormal take nothing and return nothing. They change a setting
        /// held natively, so calling one after the other leaves whichever came last in effect.
        /// </summary>
        [DispIdAttribute(67)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PlanUsingZAxis();
        
        /// <summary>
        /// Is the counterpart of PlanUsingZAxis, and like it changes a setting held inside the
        /// native object.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(68)]
        public virtual extern void PlanUsingNormal();
        
        /// <summary>
        /// Sets two doubles, u and v, for later planning calls. PlanSetStartClear likewise sets two
        /// doubles, start and clear.
        /// </summary>
        [DispIdAttribute(71)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PlanSetDeltaUandV(
                    [InAttribute()] double u, 
                    [InAttribute()] double v);
        
        /// <summary>
        /// Writes three coordinates for one index in a single call. The three single-axis versions
        /// below each write one coordinate for the same kind of index.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(72)]
        public virtual extern void PutProbeResultXYZPos(
                    [InAttribute()] int index, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z);
        
        /// <summary>
        /// Writes only x for the index. Calling the three single-axis versions in turn passes the
        /// same three values that one PutProbeResultXYZPos call would.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(73)]
        public virtual extern void PutProbeResultXPos(
                    [InAttribute()] int index, 
                    [InAttribute()] double x);
        
        /// <summary>
        /// Writes only y for the given index.
        /// </summary>
        [DispIdAttribute(74)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PutProbeResultYPos(
                    [InAttribute()] int index, 
                    [InAttribute()] double y);
        
        /// <summary>
        /// Writes only z for the given index.
        /// </summary>
        [DispIdAttribute(75)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PutProbeResultZPos(
                    [InAttribute()] int index, 
                    [InAttribute()] double z);
        
        /// <summary>
        /// Takes no arguments, so it acts on whatever the native object currently holds.
        /// </summary>
        [DispIdAttribute(76)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WorkpieceCompleteProbing();
        
        /// <summary>
        /// Differs from the other Plan...Probing methods by taking two spacing doubles and an int
        /// named reverse_ab in place of point counts. reverse_ab is an int, not a bool, so callers
        /// pass a number. The name parameter is spelled wp_nme here.
        /// </summary>
        [DispIdAttribute(77)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int PlanPlane3PointProbing(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string wp_nme, 
                    [InAttribute()] int face_id, 
                    [InAttribute()] double space_a, 
                    [InAttribute()] double space_b, 
                    [InAttribute()] int reverse_ab);
        
        /// <summary>
        /// Has the same seven-part shape as GetProbeInitialData: one id in, a BSTR returned, and
        /// six doubles written through out parameters.
        /// </summary>
        [DispIdAttribute(78)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetProbeSurfacePosition(
                    [InAttribute()] int probe_or_ws_id, 
                    out double x, 
                    out double y, 
                    out double z, 
                    out double i, 
                    out double j, 
                    out double k);
        
        /// <summary>
        /// Shares the argument list of PlanPlaneProbing and PlanBSplineProbing.
        /// </summary>
        [DispIdAttribute(79)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int PlanCylinderProbing(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string wp_name, 
                    [InAttribute()] int face_id, 
                    [InAttribute()] int num_u_points, 
                    [InAttribute()] int num_v_points);
        
        /// <summary>
        /// Has the same fea_id, value and datums-string shape as AddTolerancePosition.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(80)]
        public virtual extern int AddTolerancePerpendicularity(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Uses the fea_id, value and datums-string shape of the other datum-referencing adders.
        /// </summary>
        [DispIdAttribute(81)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceAngularity(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Uses the same three-argument shape, with the datums passed as one BSTR.
        /// </summary>
        [DispIdAttribute(82)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceSurfaceProfile(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Returns an int and writes the two bounds through lower and upper. It is the reader that
        /// matches the plus and minus arguments of the size and distance adders.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(83)]
        public virtual extern int GetTolerancePlusMinus(
                    [InAttribute()] int tol_id, 
                    out double lower, 
                    out double upper);
        
        /// <summary>
        /// Opens the size family, whose adders each take a feature id, a value, plus and minus, in
        /// that order. Swapping the last two doubles would swap the bounds stored. For example,
        /// value 10.0 with plus 0.1 and minus 0.05 must be passed as (fea_id, 10.0, 0.1, 0.05).
        /// </summary>
        [DispIdAttribute(84)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceSizeDiameter(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
        
        /// <summary>
        /// Takes two feature ids before the value and its bounds. Its curved and angular-location
        /// siblings (DispIds 195 and 196) share this five-argument order.
        /// </summary>
        [DispIdAttribute(85)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceDistanceLinear(
                    [InAttribute()] int fea1_id, 
                    [InAttribute()] int fea2_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
        
        /// <summary>
        /// This call and PlanUsingXorY form another pair of argument-free settings held natively,
        /// so the one called last before planning stays in effect.
        /// </summary>
        [DispIdAttribute(86)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PlanUsingXandY();
        
        /// <summary>
        /// Is the counterpart of PlanUsingXandY.
        /// </summary>
        [DispIdAttribute(87)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PlanUsingXorY();
        
        /// <summary>
        /// Bounds four Next calls that share the (tol_id, index) signature: label, modifier, datum
        /// id and precedence. Each index below this count can be passed to any of the four.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(91)]
        public virtual extern int GetToleranceDatumCount([InAttribute()] int tol_id);
        
        /// <summary>
        /// Returns the label as a BSTR for one (tol_id, index) pair.
        /// </summary>
        [DispIdAttribute(92)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetToleranceDatumNextLabel(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Returns the modifier as a BSTR, using the same (tol_id, index) as the label call.
        /// </summary>
        [DispIdAttribute(93)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetToleranceDatumNextModifier(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Writes only three coordinates, with no direction components, unlike most placement
        /// getters here, which also write i, j and k.
        /// </summary>
        [DispIdAttribute(94)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFacePlacement(
                    [InAttribute()] int face_id, 
                    out double x, 
                    out double y, 
                    out double z);
        
        /// <summary>
        /// Returns an int for the (tol_id, index) pair. It can be passed to the datum calls that
        /// take a dat_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(95)]
        public virtual extern int GetToleranceDatumNext(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Returns the precedence as an int. It is the reading side of the precedence argument
        /// given to AddDatumToTolerance.
        /// </summary>
        [DispIdAttribute(96)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceDatumNextPrecedence(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds GetToleranceFaceNext for the same tol_id.
        /// </summary>
        [DispIdAttribute(97)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceFaceCount([InAttribute()] int tol_id);
        
        /// <summary>
        /// Fetches one face for the tol_id and index. Origin and target faces have their own count
        /// and next pairs at DispIds 174 to 177.
        /// </summary>
        [DispIdAttribute(98)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceFaceNext(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds GetToleranceGeometryNext for the same tol_id.
        /// </summary>
        [DispIdAttribute(99)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceGeometryCount([InAttribute()] int tol_id);
        
        /// <summary>
        /// Pairs with GetToleranceGeometryCount and takes the same tol_id with an index.
        /// </summary>
        [DispIdAttribute(100)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceGeometryNext(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Passes the parameter name and the measuring method as two BSTR strings around the double
        /// value. The getters below take only face_id and no index, so each returns a single answer
        /// per face.
        /// </summary>
        [DispIdAttribute(103)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddSurfaceTextureParameter(
                    [InAttribute()] int face_id, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string parameter_name, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string measuring_method);
        
        /// <summary>
        /// Reads back the name given to AddSurfaceTextureParameter for the face.
        /// </summary>
        [DispIdAttribute(104)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetSurfaceTextureParameterName(
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Returns the double for the face, while the unit comes from a separate call.
        /// </summary>
        [DispIdAttribute(105)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetSurfaceTextureParameterValue(
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Returns the unit as a BSTR. No adder shown sets a unit, so the value is produced
        /// natively.
        /// </summary>
        [DispIdAttribute(106)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetSurfaceTextureParameterValueUnit(
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Reads back the measuring_method string given to AddSurfaceTextureParameter.
        /// </summary>
        [DispIdAttribute(107)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetSurfaceTextureParameterMeasuringMethod(
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Counts by wp_id. Here the method name says workpiece, even though the parameter name
        /// matches the workplan calls.
        /// </summary>
        [DispIdAttribute(108)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceToleranceCount([InAttribute()] int wp_id);
        
        /// <summary>
        /// Pairs with GetWorkpieceToleranceCount and takes the same wp_id with an index.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(109)]
        public virtual extern int GetWorkpieceToleranceNext(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Adds a face to the set for one id. AddFaceToCalloutRemove undoes a single face, and
        /// AddFaceToCalloutRemoveAll (DispId 171) clears the whole set.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(124)]
        public virtual extern void AddFaceToCalloutAdd(
                    [InAttribute()] int id, 
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Removes one face from the set for the id, and returns nothing to say whether the face
        /// was present.
        /// </summary>
        [DispIdAttribute(125)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddFaceToCalloutRemove(
                    [InAttribute()] int id, 
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Bounds GetWorkpieceToleranceFaceNext for the same wp_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(126)]
        public virtual extern int GetWorkpieceToleranceFaceCount([InAttribute()] int wp_id);
        
        /// <summary>
        /// Pairs with GetWorkpieceToleranceFaceCount and takes the same wp_id with an index.
        /// </summary>
        [DispIdAttribute(127)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceToleranceFaceNext(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Counts across the whole native object with no id, and bounds GetMeasureGeometryNext.
        /// </summary>
        [DispIdAttribute(128)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetMeasureGeometryCount();
        
        /// <summary>
        /// Each index yields an int usable as the geo_id of the type, placement and radius calls
        /// below.
        /// </summary>
        [DispIdAttribute(129)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetMeasureGeometryNext([InAttribute()] int index);
        
        /// <summary>
        /// Returns a BSTR for a geo_id.
        /// </summary>
        [DispIdAttribute(130)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetMeasureGeometryType([InAttribute()] int geo_id);
                    
        /// <summary>
        /// Writes nine doubles: a point (x, y, z), then two direction triples (i, j, k and a, b,
        /// c). The caller must pass nine double variables in that order.
        /// </summary>
        [DispIdAttribute(131)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetMeasureGeometryPlacement(
                    [InAttribute()] int geo_id, 
                    out double x, 
                    out double y, 
                    out double z, 
                    out double i, 
                    out double j, 
                    out double k, 
                    out double a, 
                    out double b, 
                    out double c);
        
        /// <summary>
        /// Returns a single double for the geo_id.
        /// </summary>
        [DispIdAttribute(132)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetMeasureGeometryRadius([InAttribute()] int geo_id);
        
        /// <summary>
        /// Bounds NavigateToolToToleranceNext for one tool_id.
        /// </summary>
        [DispIdAttribute(133)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToolToToleranceCount([InAttribute()] int tool_id);
        
        /// <summary>
        /// Pairs with NavigateToolToToleranceCount and takes the same tool_id with an index.
        /// </summary>
        [DispIdAttribute(134)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToolToToleranceNext(
                    [InAttribute()] int tool_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Navigates the opposite way to NavigateToolToToleranceCount, from a tol_id.
        /// </summary>
        [DispIdAttribute(135)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToleranceToToolCount([InAttribute()] int tol_id);
        
        /// <summary>
        /// Pairs with NavigateToleranceToToolCount and takes the same tol_id with an index.
        /// </summary>
        [DispIdAttribute(136)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToleranceToToolNext(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Takes a point and a direction for one wp_id. Alongside its int result it writes count
        /// and surface_id through out parameters, so three values come back from one call.
        /// </summary>
        [DispIdAttribute(137)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int FindPlanarFace(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z, 
                    [InAttribute()] double i, 
                    [InAttribute()] double j, 
                    [InAttribute()] double k, 
                    out int count, 
                    out int surface_id);
        
        /// <summary>
        /// Uses the same inputs as FindPlanarFace plus a radius before the out parameters, and
        /// returns the same three-value result.
        /// </summary>
        [DispIdAttribute(138)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int FindCylindricalFace(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z, 
                    [InAttribute()] double i, 
                    [InAttribute()] double j, 
                    [InAttribute()] double k, 
                    [InAttribute()] double radius, 
                    out int count, 
                    out int surface_id);
        
        /// <summary>
        /// Takes no wp_id and no out parameters. The point, the direction and a type BSTR are its
        /// only inputs, and its int result is the only output.
        /// </summary>
        [DispIdAttribute(139)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int FindFeature(
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z, 
                    [InAttribute()] double i, 
                    [InAttribute()] double j, 
                    [InAttribute()] double k, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string type);
        
        /// <summary>
        /// Returns a double and writes nominal_set, current_set and nominal_value, so one call
        /// yields two doubles and two int flags. The tool getters at DispIds 203 to 205 use the
        /// same shape.
        /// </summary>
        [DispIdAttribute(140)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetToleranceMeasuredValue(
                    [InAttribute()] int tol_id, 
                    out int nominal_set, 
                    out int current_set, 
                    out double nominal_value);
        
        /// <summary>
        /// Writes one double for the tol_id. It is the writing side of the current value that
        /// GetToleranceMeasuredValue reports.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(141)]
        public virtual extern void PutToleranceMeasuredValue(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] double current_value);
        
        /// <summary>
        /// Bounds NavigateToolToWorkingstepNext for one tool_id.
        /// </summary>
        [DispIdAttribute(142)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToolToWorkingstepCount([InAttribute()] int tool_id);
        
        /// <summary>
        /// Pairs with NavigateToolToWorkingstepCount and takes the same tool_id with an index.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(143)]
        public virtual extern int NavigateToolToWorkingstepNext(
                    [InAttribute()] int tool_id, 
                    [InAttribute()] int index);
                    
        /// <summary>
        /// Takes two ids, so its count only applies to that same tol_id and tool_id pair.
        /// </summary>
        [DispIdAttribute(144)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToleranceAndToolToWorkingstepCount(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int tool_id);
        
        /// <summary>
        /// Must receive the same tol_id and tool_id used for the count, plus an index.
        /// </summary>
        [DispIdAttribute(145)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToleranceAndToolToWorkingstepNext(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int tool_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds NavigateToleranceToWorkingstepNext for one tol_id.
        /// </summary>
        [DispIdAttribute(146)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToleranceToWorkingstepCount([InAttribute()] int tol_id);
        
        /// <summary>
        /// Pairs with NavigateToleranceToWorkingstepCount and takes the same tol_id with an index.
        /// </summary>
        [DispIdAttribute(147)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToleranceToWorkingstepNext(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Sends a file name as a BSTR and returns a BSTR. The read, and whatever the returned
        /// string reports, happen natively.
        /// </summary>
        [DispIdAttribute(148)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string ImportUsingConfiguration(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string config_file_name);
        
        /// <summary>
        /// Passes three strings — configuration file, stepnc file and directory — and returns
        /// nothing, so the caller gets no result back through the signature.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(149)]
        public virtual extern void ExportConfiguration(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string config_file_name, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string stepnc_file_name, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string directory_name);
        
        /// <summary>
        /// Narrows GetFaceStatus to one tolerance by adding tol_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(150)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetFaceStatusTolerance(
                    [InAttribute()] int face_id, 
                    [InAttribute()] int tol_id);
        
        /// <summary>
        /// Narrows GetFaceStatus to one tool by adding tool_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        [DispIdAttribute(151)]
        public virtual extern string GetFaceStatusTool(
                    [InAttribute()] int face_id, 
                    [InAttribute()] int tool_id);
        
        /// <summary>
        /// Counts for a tol_id and tool_id pair. The Next call must be given the same pair.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(154)]
        public virtual extern int GetToleranceAndToolFaceCount(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int tool_id);
        
        /// <summary>
        /// Takes the pair plus an index below the count from GetToleranceAndToolFaceCount.
        /// </summary>
        [DispIdAttribute(155)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceAndToolFaceNext(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int tool_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Counts across the whole native object, and bounds GetDatumNext.
        /// </summary>
        [DispIdAttribute(156)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumCount();
        
        /// <summary>
        /// Returns an int and two BSTR strings through out parameters. Label and modifier arrive in
        /// one call, where GetDatumLabel and GetDatumModifier need a dat_id each.
        /// </summary>
        [DispIdAttribute(157)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumNext(
                    [InAttribute()] int index, 
                    [MarshalAs(UnmanagedType.BStr)] out string label, 
                    [MarshalAs(UnmanagedType.BStr)] out string modifier);
        
        /// <summary>
        /// Bounds GetDatumFaceNext for the same dat_id.
        /// </summary>
        [DispIdAttribute(160)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumFaceCount([InAttribute()] int dat_id);
        
        /// <summary>
        /// Pairs with GetDatumFaceCount and takes the same dat_id with an index.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(161)]
        public virtual extern int GetDatumFaceNext(
                    [InAttribute()] int dat_id, 
                    [InAttribute()] int index);

        /// <summary>
        /// Returns a double and writes an int to advice_given, so callers read the double together
        /// with that flag. The diameter and radius versions share this shape.
        /// </summary>
        [DispIdAttribute(162)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetToolLengthAdvice(
                    [InAttribute()] int tool_id, 
                    out int advice_given);
        
        /// <summary>
        /// Uses the same double-plus-flag shape as GetToolLengthAdvice.
        /// </summary>
        [DispIdAttribute(163)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetToolDiameterAdvice(
                    [InAttribute()] int tool_id, 
                    out int advice_given);
        
        /// <summary>
        /// Uses the same double-plus-flag shape, for radius.
        /// </summary>
        [DispIdAttribute(164)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetToolRadiusAdvice(
                    [InAttribute()] int tool_id, 
                    out int advice_given);
        
        /// <summary>
        /// Takes nothing, so it acts on tool state held inside the native object.
        /// </summary>
        [DispIdAttribute(165)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ResetTool();
        
        /// <summary>
        /// Is the tolerance counterpart of ResetTool and also takes no arguments.
        /// </summary>
        [DispIdAttribute(166)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ResetTolerance();
        
        /// <summary>
        /// Returns a BSTR status per tool_id, alongside the double from GetToolLengthAdvice.
        /// </summary>
        [DispIdAttribute(167)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetToolLengthAdviceStatus([InAttribute()] int tool_id);

        /// <summary>
        /// Returns the status string for the diameter advice of a tool_id.
        /// </summary>
        [DispIdAttribute(168)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetToolDiameterAdviceStatus([InAttribute()] int tool_id);
        
        /// <summary>
        /// Returns the status string for the radius advice of a tool_id.
        /// </summary>
        [DispIdAttribute(169)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetToolRadiusAdviceStatus([InAttribute()] int tool_id);
        
        /// <summary>
        /// Takes no arguments and returns nothing, so its effect is visible only through later
        /// reads.
        /// </summary>
        [DispIdAttribute(170)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void TakeToolAdvice();
        
        /// <summary>
        /// Clears every face for the id in one call, where AddFaceToCalloutRemove needs one call
        /// per face.
        /// </summary>
        [DispIdAttribute(171)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddFaceToCalloutRemoveAll([InAttribute()] int id);
        
        /// <summary>
        /// Takes a ws_id and a double named fudge_factor, and returns nothing to report how many
        /// faces were added.
        /// </summary>
        [DispIdAttribute(172)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddFacesWithinThresholdToWorkingstep(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double fudge_factor);
        
        /// <summary>
        /// Writes to the named file and returns nothing.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(173)]
        public virtual extern void ExportToolStatus(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string xml_file_name);
        
        /// <summary>
        /// Bounds GetToleranceFaceOriginNext for one tol_id. The target pair follows at DispIds 176
        /// and 177.
        /// </summary>
        [DispIdAttribute(174)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceFaceOriginCount([InAttribute()] int tol_id);
        
        /// <summary>
        /// Pairs with GetToleranceFaceOriginCount and takes the same tol_id with an index.
        /// </summary>
        [DispIdAttribute(175)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceFaceOriginNext(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds GetToleranceFaceTargetNext for the same tol_id.
        /// </summary>
        [DispIdAttribute(176)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceFaceTargetCount([InAttribute()] int tol_id);
        
        /// <summary>
        /// Pairs with GetToleranceFaceTargetCount and takes the same tol_id with an index.
        /// </summary>
        [DispIdAttribute(177)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceFaceTargetNext(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Uses the fea_id, value and datums-string shape, like AddTolerancePosition.
        /// </summary>
        [DispIdAttribute(178)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceCircularRunout(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Uses the same three-argument datum-referencing shape.
        /// </summary>
        [DispIdAttribute(179)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceCoaxiality(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Uses the same three-argument shape with a datums BSTR.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(180)]
        public virtual extern int AddToleranceConcentricity(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Uses the same three-argument shape.
        /// </summary>
        [DispIdAttribute(181)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceLineProfile(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Uses the same three-argument shape.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(182)]
        public virtual extern int AddToleranceParallelism(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Uses the same three-argument shape.
        /// </summary>
        [DispIdAttribute(183)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceSymmetry(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Is the last adder with the datums-string shape.
        /// </summary>
        [DispIdAttribute(184)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceTotalRunout(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datums);
        
        /// <summary>
        /// Takes only fea_id and value, like AddToleranceFlatness.
        /// </summary>
        [DispIdAttribute(185)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceCylindricity(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value);
               
        /// <summary>
        /// Takes only fea_id and value.
        /// </summary>
        [DispIdAttribute(186)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceRoundness(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value);
        
        /// <summary>
        /// Takes only fea_id and value.
        /// </summary>
        [DispIdAttribute(187)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceStraightness(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value);
        
        /// <summary>
        /// Uses the size-family order: value, plus, minus.
        /// </summary>
        [DispIdAttribute(188)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceSizeAngular(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
        
        /// <summary>
        /// Uses the same value, plus, minus order.
        /// </summary>
        [DispIdAttribute(189)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceSizeLength(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
        
        /// <summary>
        /// Uses the same value, plus, minus order.
        /// </summary>
        [DispIdAttribute(190)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceSizeHeight(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
        
        /// <summary>
        /// Uses the same value, plus, minus order.
        /// </summary>
        [DispIdAttribute(191)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceSizeWidth(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
        
        /// <summary>
        /// Uses the same value, plus, minus order.
        /// </summary>
        [DispIdAttribute(192)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceSizeThickness(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
        
        /// <summary>
        /// Uses the same value, plus, minus order.
        /// </summary>
        [DispIdAttribute(193)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceSizeRadial(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
                    
        /// <summary>
        /// Is the last single-feature size adder and keeps the value, plus, minus order.
        /// </summary>
        [DispIdAttribute(194)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceSizeCurved(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
        
        /// <summary>
        /// Uses the two-feature order of AddToleranceDistanceLinear.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(195)]
        public virtual extern int AddToleranceDistanceCurved(
                    [InAttribute()] int fea1_id, 
                    [InAttribute()] int fea2_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
        
        /// <summary>
        /// Uses the same two-feature, value, plus, minus order.
        /// </summary>
        [DispIdAttribute(196)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddToleranceDistanceAngularLocation(
                    [InAttribute()] int fea1_id, 
                    [InAttribute()] int fea2_id, 
                    [InAttribute()] double value, 
                    [InAttribute()] double plus, 
                    [InAttribute()] double minus);
        
        /// <summary>
        /// Bounds GetWorkpieceFaceNext for one wp_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(197)]
        public virtual extern int GetWorkpieceFaceCount([InAttribute()] int wp_id);
        
        /// <summary>
        /// Pairs with GetWorkpieceFaceCount and takes the same wp_id with an index.
        /// </summary>
        [DispIdAttribute(198)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceFaceNext(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index);
                    
        /// <summary>
        /// AddDatum, AddDatumMax (DispId 200) and AddDatumLeast (DispId 290) share the label and
        /// face_id signature and differ only by method. The target-based trio at DispIds 267, 268
        /// and 291 takes a target_id instead.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(199)]
        public virtual extern int AddDatum(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string label, 
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Has the same signature as AddDatum.
        /// </summary>
        [DispIdAttribute(200)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddDatumMax(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string label, 
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Looks up by label string, returns an int, and writes the modifier through an out BSTR.
        /// </summary>
        [DispIdAttribute(201)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumUsingLabel(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string label, 
                    [MarshalAs(UnmanagedType.BStr)] out string modifier);
                    
        /// <summary>
        /// Links a datum to a tolerance with an explicit int precedence. AddDatumToToleranceRemove
        /// and AddDatumToToleranceRemoveAll (DispIds 257 and 258) undo it.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(202)]
        public virtual extern void AddDatumToTolerance(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int dat_id, 
                    [InAttribute()] int precedence);
                    
        /// <summary>
        /// Uses the same shape as GetToleranceMeasuredValue: a double returned plus two int flags
        /// and a nominal double written back.
        /// </summary>
        [DispIdAttribute(203)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetToolCurrentDiameter(
                    [InAttribute()] int tl_id, 
                    out int nominal_set, 
                    out int current_set, 
                    out double nominal_value);
        
        /// <summary>
        /// Uses the same four-output shape, for radius.
        /// </summary>
        [DispIdAttribute(204)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetToolCurrentRadius(
                    [InAttribute()] int tl_id, 
                    out int nominal_set, 
                    out int current_set, 
                    out double nominal_value);
        
        /// <summary>
        /// Uses the same four-output shape, for length.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(205)]
        public virtual extern double GetToolCurrentLength(
                    [InAttribute()] int tl_id, 
                    out int nominal_set, 
                    out int current_set, 
                    out double nominal_value);
        
        /// <summary>
        /// Is the writing side of GetToolCurrentLength and returns nothing.
        /// </summary>
        [DispIdAttribute(206)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PutToolCurrentLength(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] double current_length);
        
        /// <summary>
        /// Is the writing side of GetToolCurrentDiameter.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(207)]
        public virtual extern void PutToolCurrentDiameter(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] double current_diameter);
        
        /// <summary>
        /// Is the writing side of GetToolCurrentRadius. Its parameter is named
        /// current_corner_radius.
        /// </summary>
        [DispIdAttribute(208)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PutToolCurrentRadius(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] double current_corner_radius);
        
        /// <summary>
        /// Bounds NavigateToolToFaceNext for one tool_id.
        /// </summary>
        [DispIdAttribute(209)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToolToFaceCount([InAttribute()] int tool_id);
        
        /// <summary>
        /// Pairs with NavigateToolToFaceCount and takes the same tool_id with an index.
        /// </summary>
        [DispIdAttribute(210)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToolToFaceNext(
                    [InAttribute()] int tool_id, 
                    [InAttribute()] int index);

        /// <summary>
        /// Starts the face-rooted navigation pairs. Each Count takes only face_id, and its Next
        /// adds an index.
        /// </summary>
        [DispIdAttribute(211)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFaceToToleranceCount([InAttribute()] int face_id);

        /// <summary>
        /// Pairs with NavigateFaceToToleranceCount and takes the same face_id with an index.
        /// </summary>
        [DispIdAttribute(212)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFaceToToleranceNext(
                    [InAttribute()] int face_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds NavigateFaceToToolNext for the same face_id.
        /// </summary>
        [DispIdAttribute(213)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFaceToToolCount([InAttribute()] int face_id);
        
        /// <summary>
        /// Pairs with NavigateFaceToToolCount and takes the same face_id with an index.
        /// </summary>
        [DispIdAttribute(214)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFaceToToolNext(
                    [InAttribute()] int face_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds NavigateFaceToWorkingstepNext for the same face_id.
        /// </summary>
        [DispIdAttribute(215)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFaceToWorkingstepCount([InAttribute()] int face_id);
        
        /// <summary>
        /// Pairs with NavigateFaceToWorkingstepCount and takes the same face_id with an index.
        /// </summary>
        [DispIdAttribute(216)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFaceToWorkingstepNext(
                    [InAttribute()] int face_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Maps a ws_id to a single int, with nothing written back through parameters.
        /// </summary>
        [DispIdAttribute(217)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetProbeFace([InAttribute()] int ws_id);
        
        /// <summary>
        /// Returns an int, not a bool, so callers compare the number themselves. The four Is...
        /// methods all take tol_id.
        /// </summary>
        [DispIdAttribute(218)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int IsSizeDimension([InAttribute()] int tol_id);
        
        /// <summary>
        /// Has the same int-returning, tol_id-only shape as IsSizeDimension.
        /// </summary>
        [DispIdAttribute(219)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int IsLocationDimension([InAttribute()] int tol_id);
        
        /// <summary>
        /// Has the same int-returning, tol_id-only shape.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(220)]
        public virtual extern int IsGeometricTolerance([InAttribute()] int tol_id);
                    
        /// <summary>
        /// Completes the four classifiers. Its input is still named tol_id, even though surface
        /// texture parameters are added per face_id.
        /// </summary>
        [DispIdAttribute(221)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int IsSurfaceTextureParameter([InAttribute()] int tol_id);
                    
        /// <summary>
        /// Bounds GetWorkingstepFaceNext for one ws_id.
        /// </summary>
        [DispIdAttribute(222)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkingstepFaceCount([InAttribute()] int ws_id);
        
        /// <summary>
        /// Pairs with GetWorkingstepFaceCount and takes the same ws_id with an index.
        /// </summary>
        [DispIdAttribute(223)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkingstepFaceNext(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds GetWorkplanFaceNext for one wp_id.
        /// </summary>
        [DispIdAttribute(224)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkplanFaceCount([InAttribute()] int wp_id);
        
        /// <summary>
        /// Pairs with GetWorkplanFaceCount and takes the same wp_id with an index.
        /// </summary>
        [DispIdAttribute(225)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkplanFaceNext(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Returns one int for the origin side, whereas GetToleranceFaceOriginCount/Next enumerate
        /// a whole set.
        /// </summary>
        [DispIdAttribute(226)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceAppliedToOrigin([InAttribute()] int tol_id);
        
        /// <summary>
        /// Is the target counterpart of GetToleranceAppliedToOrigin.
        /// </summary>
        [DispIdAttribute(227)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetToleranceAppliedToTarget([InAttribute()] int tol_id);
        
        /// <summary>
        /// Its input is named ent_id rather than id, though the callout adders and removers take an
        /// int named id.
        /// </summary>
        [DispIdAttribute(228)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetCalloutFaceCount([InAttribute()] int ent_id);
        
        /// <summary>
        /// Pairs with GetCalloutFaceCount and takes the same ent_id with an index.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(229)]
        public virtual extern int GetCalloutFaceNext(
                    [InAttribute()] int ent_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds NavigateFaceToProbingNext for the same face_id.
        /// </summary>
        [DispIdAttribute(230)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFaceToProbingCount([InAttribute()] int face_id);
        
        /// <summary>
        /// Pairs with NavigateFaceToProbingCount and takes the same face_id with an index.
        /// </summary>
        [DispIdAttribute(231)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFaceToProbingNext(
                    [InAttribute()] int face_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// This call and PlanUsingClearAtStartEndOnly are a pair of argument-free settings.
        /// Whichever ran last before a planning call is the one held natively at that time.
        /// </summary>
        [DispIdAttribute(232)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PlanUsingClearAlways();
        
        /// <summary>
        /// Is the counterpart of PlanUsingClearAlways.
        /// </summary>
        [DispIdAttribute(233)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PlanUsingClearAtStartEndOnly();
        
        /// <summary>
        /// Adds a single point and direction rather than a pattern of points. Like the
        /// Plan...Probing methods it takes wp_id, index, a name string and face_id, but here the
        /// string is named ws_name.
        /// </summary>
        [DispIdAttribute(234)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int PlanProbingAddPoint(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string ws_name, 
                    [InAttribute()] int face_id, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z, 
                    [InAttribute()] double i, 
                    [InAttribute()] double j, 
                    [InAttribute()] double k);
        
        /// <summary>
        /// Counts across the whole native object, and bounds GetFeatureAllNext.
        /// </summary>
        [DispIdAttribute(235)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFeatureAllCount();
        
        /// <summary>
        /// Each index yields an int usable where a fea_id is expected.
        /// </summary>
        [DispIdAttribute(236)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetFeatureAllNext([InAttribute()] int index);
        
        /// <summary>
        /// Bounds GetFeatureFaceNext for one fea_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(237)]
        public virtual extern int GetFeatureFaceCount([InAttribute()] int fea_id);
        
        /// <summary>
        /// Pairs with GetFeatureFaceCount and takes the same fea_id with an index.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(238)]
        public virtual extern int GetFeatureFaceNext(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds NavigateToleranceToFeatureNext for one tol_id.
        /// </summary>
        [DispIdAttribute(239)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateToleranceToFeatureCount([InAttribute()] int tol_id);
        
        /// <summary>
        /// Unlike the other Next methods, this one returns void and hands the feature back through
        /// the ref parameter fea_id. The caller must pass an initialized int variable and read it
        /// after the call.
        /// </summary>
        [DispIdAttribute(240)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void NavigateToleranceToFeatureNext(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int index, 
                    [InAttribute()] ref int fea_id);
        
        /// <summary>
        /// Bounds NavigateFeatureToToleranceNext, which returns its result normally.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(241)]
        public virtual extern int NavigateFeatureToToleranceCount([InAttribute()] int fea_id);
        
        /// <summary>
        /// Pairs with NavigateFeatureToToleranceCount and takes the same fea_id with an index.
        /// </summary>
        [DispIdAttribute(242)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFeatureToToleranceNext(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds NavigateFeatureToWorkingstepNext for one fea_id.
        /// </summary>
        [DispIdAttribute(243)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFeatureToWorkingstepCount([InAttribute()] int fea_id);
        
        /// <summary>
        /// Pairs with NavigateFeatureToWorkingstepCount and takes the same fea_id with an index.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(244)]
        public virtual extern int NavigateFeatureToWorkingstepNext(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds NavigateFeatureToToolNext for one fea_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(245)]
        public virtual extern int NavigateFeatureToToolCount([InAttribute()] int fea_id);
        
        /// <summary>
        /// Pairs with NavigateFeatureToToolCount and takes the same fea_id with an index.
        /// </summary>
        [DispIdAttribute(246)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int NavigateFeatureToToolNext(
                    [InAttribute()] int fea_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Starts the origin and target variants of the callout face calls. They take loc_id, and
        /// each has matching add, remove and remove-all members.
        /// </summary>
        [DispIdAttribute(247)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddFaceToCalloutAddTarget(
                    [InAttribute()] int loc_id, 
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Is the origin counterpart of AddFaceToCalloutAddTarget.
        /// </summary>
        [DispIdAttribute(248)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddFaceToCalloutAddOrigin(
                    [InAttribute()] int loc_id, 
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Undoes one AddFaceToCalloutAddOrigin for the loc_id and face_id pair.
        /// </summary>
        [DispIdAttribute(249)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddFaceToCalloutRemoveOrigin(
                    [InAttribute()] int loc_id, 
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Undoes one AddFaceToCalloutAddTarget.
        /// </summary>
        [DispIdAttribute(250)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddFaceToCalloutRemoveTarget(
                    [InAttribute()] int loc_id, 
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Clears all target faces for the loc_id in one call.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(251)]
        public virtual extern void AddFaceToCalloutRemoveAllTarget([InAttribute()] int loc_id);
        
        /// <summary>
        /// Clears all origin faces for the loc_id.
        /// </summary>
        [DispIdAttribute(252)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddFaceToCalloutRemoveAllOrigin([InAttribute()] int loc_id);
        
        /// <summary>
        /// Bounds GetCalloutFaceNextOrigin for the same loc_id.
        /// </summary>
        [DispIdAttribute(253)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetCalloutFaceCountOrigin([InAttribute()] int loc_id);
        
        /// <summary>
        /// Bounds GetCalloutFaceNextTarget for the same loc_id.
        /// </summary>
        [DispIdAttribute(254)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetCalloutFaceCountTarget([InAttribute()] int loc_id);
        
        /// <summary>
        /// Pairs with GetCalloutFaceCountOrigin and takes the same loc_id with an index.
        /// </summary>
        [DispIdAttribute(255)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetCalloutFaceNextOrigin(
                    [InAttribute()] int loc_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Pairs with GetCalloutFaceCountTarget and takes the same loc_id with an index.
        /// </summary>
        [DispIdAttribute(256)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetCalloutFaceNextTarget(
                    [InAttribute()] int loc_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Removes one datum link made by AddDatumToTolerance, and takes no precedence.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(257)]
        public virtual extern void AddDatumToToleranceRemove(
                    [InAttribute()] int tol_id, 
                    [InAttribute()] int dat_id);
        
        /// <summary>
        /// Drops every datum link of the tol_id in one call.
        /// </summary>
        [DispIdAttribute(258)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddDatumToToleranceRemoveAll([InAttribute()] int tol_id);
        
        /// <summary>
        /// Returns a BSTR per dat_id.
        /// </summary>
        [DispIdAttribute(259)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetDatumType([InAttribute()] int dat_id);
        
        /// <summary>
        /// Bounds GetDatumTargetNext for one dat_id.
        /// </summary>
        [DispIdAttribute(260)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumTargetCount([InAttribute()] int dat_id);
        
        /// <summary>
        /// Each index yields an int usable as the target_id of the target readers below.
        /// </summary>
        [DispIdAttribute(261)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumTargetNext(
                    [InAttribute()] int dat_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Returns a BSTR for a target_id. The four shape readers that follow each take a target_id
        /// too.
        /// </summary>
        [DispIdAttribute(262)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetDatumTargetType([InAttribute()] int target_id);
        
        [DispIdAttribute(263)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumTargetPoint(
                    [InAttribute()] int target_id, 
                    out double x, 
                    out double y, 
                    out double z);
        
        /// <summary>
        /// Writes length and then a point and a direction, which is seven doubles in all.
        /// </summary>
        [DispIdAttribute(264)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumTargetStraightLine(
                    [InAttribute()] int target_id, 
                    out double length, 
                    out double x, 
                    out double y, 
                    out double z, 
                    out double i, 
                    out double j, 
                    out double k);
        
        /// <summary>
        /// Writes diameter and then a point and a direction, which is seven doubles in all.
        /// </summary>
        [DispIdAttribute(265)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumTargetCircle(
                    [InAttribute()] int target_id, 
                    out double diameter, 
                    out double x, 
                    out double y, 
                    out double z, 
                    out double i, 
                    out double j, 
                    out double k);
        
        /// <summary>
        /// Writes length, width, a point and two direction triples, which is eleven doubles.
        /// </summary>
        [DispIdAttribute(266)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDatumTargetRectangle(
                    [InAttribute()] int target_id, 
                    out double length, 
                    out double width, 
                    out double x, 
                    out double y, 
                    out double z, 
                    out double i, 
                    out double j, 
                    out double k, 
                    out double a, 
                    out double b, 
                    out double c);
        
        /// <summary>
        /// Is the target-based form of AddDatum, with target_id replacing face_id.
        /// </summary>
        [DispIdAttribute(267)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddDatumTarget(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string label, 
                    [InAttribute()] int target_id);
        
        /// <summary>
        /// Is the target-based form of AddDatumMax.
        /// </summary>
        [DispIdAttribute(268)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddDatumMaxTarget(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string label, 
                    [InAttribute()] int target_id);
        
        /// <summary>
        /// Links a target to an existing datum. AddTargetToDatumRemove and
        /// AddTargetToDatumRemoveAll undo it.
        /// </summary>
        [DispIdAttribute(269)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddTargetToDatumAdd(
                    [InAttribute()] int dat_id, 
                    [InAttribute()] int target_id);
        
        /// <summary>
        /// Undoes one AddTargetToDatumAdd for the dat_id and target_id pair.
        /// </summary>
        [DispIdAttribute(270)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddTargetToDatumRemove(
                    [InAttribute()] int dat_id, 
                    [InAttribute()] int target_id);
        
        /// <summary>
        /// Clears every target of the dat_id in one call.
        /// </summary>
        [DispIdAttribute(271)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddTargetToDatumRemoveAll([InAttribute()] int dat_id);
        
        /// <summary>
        /// Takes the same three coordinates that GetDatumTargetPoint writes back, after a wp_id.
        /// </summary>
        [DispIdAttribute(272)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddTargetPoint(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z);
        
        /// <summary>
        /// Takes its seven doubles in the order GetDatumTargetStraightLine writes them.
        /// </summary>
        [DispIdAttribute(273)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddTargetStraightLine(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] double length, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z, 
                    [InAttribute()] double i, 
                    [InAttribute()] double j, 
                    [InAttribute()] double k);
        
        /// <summary>
        /// Takes its seven doubles in the order GetDatumTargetCircle writes them.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(274)]
        public virtual extern int AddTargetCircle(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] double diameter, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z, 
                    [InAttribute()] double i, 
                    [InAttribute()] double j, 
                    [InAttribute()] double k);
        
        /// <summary>
        /// Takes its eleven doubles in the order GetDatumTargetRectangle writes them.
        /// </summary>
        [DispIdAttribute(275)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddTargetRectangle(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] double length, 
                    [InAttribute()] double width, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z, 
                    [InAttribute()] double i, 
                    [InAttribute()] double j, 
                    [InAttribute()] double k, 
                    [InAttribute()] double a, 
                    [InAttribute()] double b, 
                    [InAttribute()] double c);
        
        /// <summary>
        /// Takes only tol_id and returns nothing, so callers read the outcome through getters such
        /// as GetToleranceMeasuredValue.
        /// </summary>
        [DispIdAttribute(276)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void EvaluateToleranceUsingProbeResults([InAttribute()] int tol_id);
        
        /// <summary>
        /// Each of the three file calls passes a file name and a unit as BSTR strings and returns
        /// nothing.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(277)]
        public virtual extern void ExportProbeInitialData(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string filename, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string unit);
        
        /// <summary>
        /// Takes the same filename and unit strings as the export calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(278)]
        public virtual extern void ImportProbeResultData(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string filename, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string unit);
        
        /// <summary>
        /// Writes to the named file, using the given unit string.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(279)]
        public virtual extern void ExportProbeResultData(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string filename, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string unit);
        
        /// <summary>
        /// Returns a BSTR per tol_id.
        /// </summary>
        [DispIdAttribute(280)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetToleranceUnit([InAttribute()] int tol_id);
        
        /// <summary>
        /// Takes only an id and returns nothing, as do DeleteDatum and DeleteDatumTarget.
        /// </summary>
        [DispIdAttribute(281)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void DeleteTolerance([InAttribute()] int tol_id);
        
        /// <summary>
        /// Takes only a dat_id and returns nothing.
        /// </summary>
        [DispIdAttribute(282)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void DeleteDatum([InAttribute()] int dat_id);
        
        /// <summary>
        /// Its id parameter is named tag_id, while the other target methods use target_id.
        /// </summary>
        [DispIdAttribute(283)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void DeleteDatumTarget([InAttribute()] int tag_id);
        
        /// <summary>
        /// Counts across the whole native object, and bounds GetFaceStatusNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(284)]
        public virtual extern int GetFaceStatusCount();
        
        /// <summary>
        /// Returns the status as a BSTR and writes the face id through an out int, so each index
        /// yields a face and its status in one call.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        [DispIdAttribute(285)]
        public virtual extern string GetFaceStatusNext(
                    [InAttribute()] int index, 
                    out int face_id);
        
        /// <summary>
        /// Bounds GetWorkpieceDatumNext for one wp_id.
        /// </summary>
        [DispIdAttribute(286)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceDatumCount([InAttribute()] int wp_id);
        
        /// <summary>
        /// Pairs with GetWorkpieceDatumCount and takes the same wp_id with an index.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(287)]
        public virtual extern int GetWorkpieceDatumNext(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Is the single-datum form of the label that GetDatumNext writes through an out parameter.
        /// </summary>
        [DispIdAttribute(288)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetDatumLabel([InAttribute()] int dat_id);
        
        /// <summary>
        /// Is the single-datum form of the modifier that GetDatumNext writes through an out
        /// parameter.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(289)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetDatumModifier([InAttribute()] int dat_id);

        /// <summary>
        /// Has the same label and face_id signature as AddDatum and AddDatumMax.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(290)]
        public virtual extern int AddDatumLeast(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string label, 
                    [InAttribute()] int face_id);
        
        /// <summary>
        /// Is the target-based form of AddDatumLeast.
        /// </summary>
        [DispIdAttribute(291)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int AddDatumLeastTarget(
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string label, 
                    [InAttribute()] int target_id);
        
        /// <summary>
        /// Takes two workpiece ids, each followed by its own datum selection string:
        /// reference_wp_id with datum_select_1, and move_wp_id with datum_select_2. It returns
        /// nothing.
        /// </summary>
        [DispIdAttribute(292)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WorkpiecePlacementUsingDatum(
                    [InAttribute()] int reference_wp_id, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datum_select_1, 
                    [InAttribute()] int move_wp_id, 
                    [InAttribute()] [MarshalAs(UnmanagedType.BStr)] string datum_select_2);
        
        /// <summary>
        /// Takes one wp_id and six face ids in two groups of three (1a to 1c, then 2a to 2c).
        /// Reordering them would change which face goes to which slot.
        /// </summary>
        [DispIdAttribute(293)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WorkpiecePlacementUsingFaces(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int face1a_id, 
                    [InAttribute()] int face1b_id, 
                    [InAttribute()] int face1c_id, 
                    [InAttribute()] int face2a_id, 
                    [InAttribute()] int face2b_id, 
                    [InAttribute()] int face2c_id);
                    
        /// <summary>
        /// Bounds GetWorkpieceGeometricSetNext for one wp_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(294)]
        public virtual extern int GetWorkpieceGeometricSetCount([InAttribute()] int wp_id);
        
        /// <summary>
        /// Each index yields an int usable as the set_id of the point calls below.
        /// </summary>
        [DispIdAttribute(295)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceGeometricSetNext(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] int index);
        
        /// <summary>
        /// Bounds GetWorkpieceGeometricSetPointNext for the same set_id.
        /// </summary>
        [DispIdAttribute(296)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceGeometricSetPointCount([InAttribute()] int set_id);
        
        /// <summary>
        /// Returns a BSTR and writes x, y and z through out parameters for one point of the set.
        /// </summary>
        [DispIdAttribute(297)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string GetWorkpieceGeometricSetPointNext(
                    [InAttribute()] int set_id, 
                    [InAttribute()] int index, 
                    out double x, 
                    out double y, 
                    out double z);
        
        /// <summary>
        /// Takes a ws_id and a tp_id, two parameter doubles and a point, and returns nothing.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispIdAttribute(298)]
        public virtual extern void PickToolpath(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] int tp_id, 
                    [InAttribute()] double ws_param, 
                    [InAttribute()] double tp_param, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z);
        
        /// <summary>
        /// Maps a tol_id to a single int.
        /// </summary>
        [DispIdAttribute(299)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceOfTolerance([InAttribute()] int tol_id);
        
        /// <summary>
        /// Maps a dat_id to a single int, like GetWorkpieceOfTolerance.
        /// </summary>
        [DispIdAttribute(300)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceOfDatum([InAttribute()] int dat_id);

        // Members the program calls that the imported declarations left out.
        [DispId(0x200), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkplanSetupPlacementUsingFaces([In] int wp_id, [In] int face1_id, [In] int face2_id, [In] int face3_id);
    }
}
