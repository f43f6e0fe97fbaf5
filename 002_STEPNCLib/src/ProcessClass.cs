/*
 * Declares a managed binding to a COM coclass that a caller drives through integer ids (ws_id,
 * tl_id, wp_id, path_id, tech_id), plain numbers and strings. No member has a managed body: each
 * is an extern stub that the runtime routes into the COM object. All state therefore lives in that
 * object, and this class holds no fields of its own. Strings cross as BSTRs, and a few members
 * return an int, such as FindOrMakeTechnology, whose result has the same type as the tech_id
 * parameters of SetTechnologyForPath and SetTechnologySpeed.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace STEPNCLib
{
    /// <summary>
    /// With ComImport and this Guid, `new ProcessClass()` asks COM to create the object registered
    /// under that CLSID; if nothing is registered, construction throws a COMException rather than
    /// returning an object. ClassInterfaceType.None means no class interface is generated, so
    /// members are reached through the implemented IProcess and Process interfaces. The DispId
    /// numbers below are the ids late-bound IDispatch callers use and must match the ids the COM
    /// object expects.
    /// </summary>
    [ComImport]
    [Guid("D8C7D452-C4AD-475E-AEDA-DC6F36254E4E")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ProcessClass : IProcess, Process
    {
        /// <summary>
        /// Every parameter is [In], so values only flow into the COM object and nothing is copied
        /// back. Doubles pass by value as 8-byte IEEE numbers. When the COM side reports a failing
        /// HRESULT, the interop layer raises it as an exception at this call rather than returning
        /// a code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void PlaneRoughMilling([In] int ws_id, [In] double allowance, [In] double axial_depth);

        /// <summary>
        /// Same shape as PlaneRoughMilling (id, allowance, axial depth). Because both doubles share
        /// a type, swapping allowance and axial_depth at a call site still compiles, so argument
        /// order must be checked by hand.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void PlaneFinishMilling([In] int ws_id, [In] double allowance, [In] double axial_depth);

        /// <summary>
        /// Five arguments: the id plus four doubles in the order side allowance, bottom allowance,
        /// radial depth, axial depth. BottomSideRoughMilling takes the identical list, so a call
        /// can switch between the two without reordering arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void BottomSideFinishMilling([In] int ws_id, [In] double side_allowance, [In] double bottom_allowance, [In] double radial_depth, [In] double axial_depth);

        /// <summary>
        /// Omits bottom_allowance, unlike the BottomSide variants. A call such as
        /// SideRoughMilling(ws, 0.5, 2.0, 5.0) binds 0.5 to side_allowance, 2.0 to radial_depth and
        /// 5.0 to axial_depth, purely by position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void SideRoughMilling([In] int ws_id, [In] double side_allowance, [In] double radial_depth, [In] double axial_depth);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void BottomSideRoughMilling([In] int ws_id, [In] double side_allowance, [In] double bottom_allowance, [In] double radial_depth, [In] double axial_depth);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void SideFinishMilling([In] int ws_id, [In] double side_allowance, [In] double radial_depth, [In] double axial_depth);

        /// <summary>
        /// Four doubles follow the id; dwell_time_bottom and feed_on_retract sit between
        /// cutting_depth and previous_diameter. Tapping, Reaming and Boring place those same three
        /// doubles in the same order after cutting_depth.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void Drilling([In] int ws_id, [In] double cutting_depth, [In] double dwell_time_bottom, [In] double feed_on_retract, [In] double previous_diameter);

        /// <summary>
        /// Nine arguments in all, eight of them doubles. The compiler cannot catch a swap among
        /// them: exchanging depth_of_step and first_depth, or dwell_time_bottom and
        /// dwell_time_step, still compiles. Callers should pass arguments by name when the order is
        /// in doubt.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void MultistepDrilling([In] int ws_id, [In] double cutting_depth, [In] double depth_of_step, [In] double first_depth, [In] double retract_distance, [In] double dwell_time_bottom, [In] double feed_on_retract, [In] double dwell_time_step, [In] double previous_diameter);

        /// <summary>
        /// compensation_chuck_required is a 32-bit int, not a bool, so the caller passes a number
        /// and the COM object alone decides how it is read. Its position is the third argument,
        /// between cutting_depth and dwell_time_bottom.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void Tapping([In] int ws_id, [In] double cutting_depth, [In] int compensation_chuck_required, [In] double dwell_time_bottom, [In] double feed_on_retract, [In] double previous_diameter);

        /// <summary>
        /// Ten arguments. spindle_stop_at_bottom is an int flag like the one in Tapping. The
        /// waiting position travels as three separate doubles (waiting_x, waiting_y, waiting_z)
        /// rather than one point object, and depth_of_test_cut comes last.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void Reaming([In] int ws_id, [In] double cutting_depth, [In] double dwell_time_bottom, [In] double feed_on_retract, [In] double previous_diameter, [In] int spindle_stop_at_bottom, [In] double waiting_x, [In] double waiting_y, [In] double waiting_z, [In] double depth_of_test_cut);

        /// <summary>
        /// The parameter list is identical to Reaming, name for name and type for type, so the two
        /// calls differ only in which DispId the COM object receives.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern void Boring([In] int ws_id, [In] double cutting_depth, [In] double dwell_time_bottom, [In] double feed_on_retract, [In] double previous_diameter, [In] int spindle_stop_at_bottom, [In] double waiting_x, [In] double waiting_y, [In] double waiting_z, [In] double depth_of_test_cut);

        /// <summary>
        /// Takes no arguments and returns nothing, so any effect is on state inside the COM object.
        /// Millimeters has the same shape, and the two differ only in their DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern void Inches();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern void Millimeters();

        /// <summary>
        /// file_name is marshalled as a BSTR: the interop layer allocates a BSTR copy of the
        /// managed string for the call and frees it afterwards, because the parameter is [In] only.
        /// A null string reaches the COM side as a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void Open238([In] [MarshalAs(UnmanagedType.BStr)] string file_name);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern void SaveAsModules([In] [MarshalAs(UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Like SaveAsModules, this takes only a file name as a BSTR and returns nothing. Whether
        /// the write worked is seen only through an exception raised from a failing HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern void SaveAsP21([In] [MarshalAs(UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// No arguments. Whatever is reset is the COM object's internal state, because this managed
        /// class keeps none.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern void Reset();

        /// <summary>
        /// Takes a single BSTR file name, the same shape as Open238, SaveAsModules and SaveAsP21.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern void OpenNewProject([In] [MarshalAs(UnmanagedType.BStr)] string file_name);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern void material([In] int wp_id, [In] [MarshalAs(UnmanagedType.BStr)] string name);

        /// <summary>
        /// The name comes first as a BSTR, then six doubles: x, y, z, then length, width, height.
        /// CylinderRawpiece uses the same x, y, z start but ends with length and diameter, five
        /// doubles instead of six.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        public virtual extern void BlockRawpiece([In] [MarshalAs(UnmanagedType.BStr)] string name, [In] double x, [In] double y, [In] double z, [In] double length, [In] double width, [In] double height);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        public virtual extern void CylinderRawpiece([In] [MarshalAs(UnmanagedType.BStr)] string name, [In] double x, [In] double y, [In] double z, [In] double length, [In] double diameter);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        public virtual extern void RetractPlane([In] int ws_id, [In] double z);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        public virtual extern void ToolIdentifier([In] int ws_id, [In] [MarshalAs(UnmanagedType.BStr)] string identifier);

        /// <summary>
        /// The point is passed as three doubles after the id. DrillWorkingstepAdd has the exact
        /// same signature, so confusing the two still compiles, and only the DispId sent to the COM
        /// object differs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        public virtual extern void DrillPointAdd([In] int ws_id, [In] double x, [In] double y, [In] double z);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(26)]
        public virtual extern void CoolantOn([In] int ws_id);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(27)]
        public virtual extern void CoolantOff([In] int ws_id);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        public virtual extern void CoolantMist([In] int ws_id);

        /// <summary>
        /// Returns nothing, so a caller that needs an id for further calls cannot get it from this
        /// member's result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(29)]
        public virtual extern void DrillWorkingstepAdd([In] int ws_id, [In] double x, [In] double y, [In] double z);

        /// <summary>
        /// Takes one workingstep id and returns an int that the COM object computes. The managed
        /// side adds no check on the returned value before handing it to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        public virtual extern int SecondWorkingstep([In] int first_ws_id);

        /// <summary>
        /// No arguments and no result. Releasing the managed ProcessClass reference is separate
        /// from this call, since the runtime callable wrapper frees its COM reference on its own
        /// schedule.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(31)]
        public virtual extern void Shutdown();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        public virtual extern void ClearancePlane([In] int ws_id, [In] double z);

        /// <summary>
        /// Returns an int the caller keeps for later calls that take a tech_id or path_id pairing,
        /// such as SetTechnologyForPath(path_id, tech_id). FindOrMakeTechologyCSS returns an int
        /// the same way but adds max_speed as a third double.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(33)]
        public virtual extern int FindOrMakeTechnology([In] double feed, [In] double speed);

        /// <summary>
        /// Both arguments are plain ints, path first and technology second. Passing them reversed
        /// compiles, so a call like SetTechnologyForPath(tech, path) must be caught by the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(34)]
        public virtual extern void SetTechnologyForPath([In] int path_id, [In] int tech_id);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(35)]
        public virtual extern void SetSurfacePropertyForWorkpiece([In] int wp_id, [In] [MarshalAs(UnmanagedType.BStr)] string value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(36)]
        public virtual extern void SetSurfacePropertyForWorkingstep([In] int ws_id, [In] [MarshalAs(UnmanagedType.BStr)] string val);

        /// <summary>
        /// The id is wp_id, not tl_id or ws_id, and four doubles follow in the order feed,
        /// spindle_power, spindle_speed, spindle_torque.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(37)]
        public virtual extern void SetMachineParametersSpeedFeed([In] int wp_id, [In] double feed, [In] double spindle_power, [In] double spindle_speed, [In] double spindle_torque);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        public virtual extern void SetCuttingComponentParametersLifeMaterial([In] int tl_id, [In] double life, [In] [MarshalAs(UnmanagedType.BStr)] string material);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(39)]
        public virtual extern void SetToolLength([In] int tl_id, [In] double length);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(40)]
        public virtual extern void SetToolDiameter([In] int tl_id, [In] double diameter);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(41)]
        public virtual extern void SetPathDepth([In] int path_id, [In] double depth);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(42)]
        public virtual extern void SetPathOvercut([In] int path_id, [In] double overcut);

        /// <summary>
        /// Three doubles: feed, speed, then max_speed. The method name is spelled as declared, and
        /// callers must use that exact spelling both in C# and through IDispatch by name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(43)]
        public virtual extern int FindOrMakeTechologyCSS([In] double feed, [In] double speed, [In] double max_speed);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(44)]
        public virtual extern void SetOverride([In] int pt_id, [In] double value);

        /// <summary>
        /// only_cross is an int flag, not a bool. The single id parameter wp_ws_tp_id is passed as
        /// one int whatever kind of id the caller holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(45)]
        public virtual extern void InitializeOverrides([In] int wp_ws_tp_id, [In] double initial_value, [In] int only_cross);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(46)]
        public virtual extern void SetToolCornerRadius([In] int tl_id, [In] double radius);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(47)]
        public virtual extern void SetToolCurrentLength([In] int tl_id, [In] double current_length);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(48)]
        public virtual extern void SetToolCurrentDiameter([In] int tl_id, [In] double current_diameter);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(49)]
        public virtual extern void SetToolCurrentCornerRadius([In] int tl_id, [In] double current_corner_radius);

        /// <summary>
        /// Six doubles follow the id in three pairs of cut and feed values: reduced cut and feed at
        /// start with depth_of_start, then the same trio for the end.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(50)]
        public virtual extern void DrillingStrategy([In] int ws_id, [In] double reduced_cut_at_start, [In] double reduced_feed_at_start, [In] double depth_of_start, [In] double reduced_cut_at_end, [In] double reduced_feed_at_end, [In] double depth_of_end);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(51)]
        public virtual extern void MillingStrategyApproachPlungeToolaxis([In] int ws_id);

        /// <summary>
        /// The approach and retract families share parameter shapes pairwise. Ramp takes one angle,
        /// Zigzag an angle and width, Helix a radius and angle, AirAngle an angle and travel
        /// length, and AirTangent a radius. Each retract member mirrors its approach counterpart
        /// with the same arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(52)]
        public virtual extern void MillingStrategyApproachPlungeRamp([In] int ws_id, [In] double angle);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        public virtual extern void MillingStrategyApproachPlungeZigzag([In] int ws_id, [In] double angle, [In] double width);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(54)]
        public virtual extern void MillingStrategyApproachPlungeHelix([In] int ws_id, [In] double radius, [In] double angle);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(55)]
        public virtual extern void MillingStrategyApproachAirAngle([In] int ws_id, [In] double angle, [In] double travel_length);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(56)]
        public virtual extern void MillingStrategyApproachAirTangent([In] int ws_id, [In] double radius);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(57)]
        public virtual extern void MillingStrategyRetractPlungeToolaxis([In] int ws_id);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(58)]
        public virtual extern void MillingStrategyRetractPlungeRamp([In] int ws_id, [In] double angle);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(59)]
        public virtual extern void MillingStrategyRetractPlungeZigzag([In] int ws_id, [In] double angle, [In] double width);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(60)]
        public virtual extern void MillingStrategyRetractPlungeHelix([In] int ws_id, [In] double radius, [In] double angle);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(61)]
        public virtual extern void MillingStrategyRetractAirAngle([In] int ws_id, [In] double angle, [In] double travel_length);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(62)]
        public virtual extern void MillingStrategyRetractAirTangent([In] int ws_id, [In] double radius);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(63)]
        public virtual extern void MillingStrategyTwo5dCenterMilling([In] int ws_id);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(64)]
        public virtual extern void MillingStrategyTwo5dExplicitStrategy([In] int ws_id);

        /// <summary>
        /// cutmode and rotation_direction are free-form BSTRs; the managed type allows any string,
        /// so only the COM object decides which values it accepts. A rejected value surfaces as an
        /// exception from its HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(65)]
        public virtual extern void MillingStrategyTwo5dContourSpiral([In] int ws_id, [In] [MarshalAs(UnmanagedType.BStr)] string cutmode, [In] [MarshalAs(UnmanagedType.BStr)] string rotation_direction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(66)]
        public virtual extern void MillingStrategyTwo5dContourParallel([In] int ws_id, [In] [MarshalAs(UnmanagedType.BStr)] string cutmode, [In] [MarshalAs(UnmanagedType.BStr)] string rotation_direction);

        /// <summary>
        /// Three BSTRs come first, then the direction as three doubles fi, fj, fk.
        /// MillingStrategyTwo5dBidirectionalContour takes the identical list, and Unidirectional
        /// keeps the same fi, fj, fk tail after a single cutmode string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(67)]
        public virtual extern void MillingStrategyTwo5dContourBidirectional([In] int ws_id, [In] [MarshalAs(UnmanagedType.BStr)] string spiral_cutmode, [In] [MarshalAs(UnmanagedType.BStr)] string rotation_direction, [In] [MarshalAs(UnmanagedType.BStr)] string stepover_direction, [In] double fi, [In] double fj, [In] double fk);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(68)]
        public virtual extern void MillingStrategyTwo5dBidirectional([In] int ws_id, [In] [MarshalAs(UnmanagedType.BStr)] string stepover_direction, [In] [MarshalAs(UnmanagedType.BStr)] string stroke_connection_strategy, [In] double fi, [In] double fj, [In] double fk);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(69)]
        public virtual extern void MillingStrategyTwo5dBidirectionalContour([In] int ws_id, [In] [MarshalAs(UnmanagedType.BStr)] string spiral_cutmode, [In] [MarshalAs(UnmanagedType.BStr)] string rotation_direction, [In] [MarshalAs(UnmanagedType.BStr)] string stepover_direction, [In] double fi, [In] double fj, [In] double fk);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(70)]
        public virtual extern void MillingStrategyTwo5dUnidirectional([In] int ws_id, [In] [MarshalAs(UnmanagedType.BStr)] string cutmode, [In] double fi, [In] double fj, [In] double fk);

        /// <summary>
        /// flute_count is an int, unlike the other tool setters above, which all take doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(71)]
        public virtual extern void SetToolFluteCount([In] int tl_id, [In] int flute_count);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(72)]
        public virtual extern void SetTechnologySpeed([In] int tech_id, [In] double spindle_speed);

        /// <summary>
        /// The rate parameter is named Feedrate with a capital F, which matters only to callers
        /// passing it by name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(73)]
        public virtual extern void SetTechnologyFeed([In] int tech_id, [In] double Feedrate);

        // Members the program calls that the imported declarations left out.
        [DispId(0x200), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ReadCrossSectionData([In, MarshalAs(UnmanagedType.BStr)] string file_name, [In] int ws_id);
        /// <summary>
        /// These additions carry DispIds from 0x200 upward and also set MethodCodeType.Runtime.
        /// Each tool setter in this run takes a tool id followed by one value, a double for the
        /// numeric ones.
        /// </summary>
        [DispId(0x201), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolOverallAssemblyLength([In] int tl_id, [In] double value);
        [DispId(0x202), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolCuttingEdgeAngle([In] int tl_id, [In] double value);
        [DispId(0x203), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolTipAngle([In] int tl_id, [In] double value);
        [DispId(0x204), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolFluteLength([In] int tl_id, [In] double value);
        [DispId(0x205), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolExpectedLife([In] int tl_id, [In] double value);
        [DispId(0x206), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolThreadPitch([In] int tl_id, [In] double value);
        /// <summary>
        /// SetToolThreadSize and SetToolTaperThreadCount take their value as a double as well, so a
        /// whole count such as 3 is passed as 3.0.
        /// </summary>
        [DispId(0x207), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolThreadSize([In] int tl_id, [In] double value);
        [DispId(0x208), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolTaperThreadCount([In] int tl_id, [In] double value);
        [DispId(0x209), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolRecommendedFeed([In] int tl_id, [In] double value);
        [DispId(0x20a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolRecommendedSpeed([In] int tl_id, [In] double value);
        /// <summary>
        /// The string-valued tool setters marshal their value as a BSTR on the same [In] terms as
        /// the file-name members above, so a null value reaches the COM object as a null BSTR.
        /// </summary>
        [DispId(0x20b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolHandOfCut([In] int tl_id, [In, MarshalAs(UnmanagedType.BStr)] string value);
        [DispId(0x20c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolMaterial([In] int tl_id, [In, MarshalAs(UnmanagedType.BStr)] string value);
        [DispId(0x20d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolMaterialStandard([In] int tl_id, [In, MarshalAs(UnmanagedType.BStr)] string value);
        [DispId(0x20e), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolThreadFormType([In] int tl_id, [In, MarshalAs(UnmanagedType.BStr)] string value);
        /// <summary>
        /// This is the only bool parameter in the class; with no MarshalAs, the interop default for
        /// bool in COM members decides its wire form, unlike the int flags used elsewhere.
        /// </summary>
        [DispId(0x20f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolCoolantThroughTool([In] int tl_id, [In] bool value);
        [DispId(0x210), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetMachineParametersMachineName([In] int wp_id, [In, MarshalAs(UnmanagedType.BStr)] string name);
        [DispId(0x211), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetMachineParametersDelete([In] int wp_id);
        /// <summary>
        /// Returns an int and takes no arguments. SetTechnolgyConstChipModeOn and
        /// SetTechnolgyConstChipModeOff below take none either, so the state they share is held
        /// inside the COM object. Their spelling must be kept exactly as declared for callers.
        /// </summary>
        [DispId(0x212), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int SetTechnolgyConstChipModeIsOn();
        [DispId(0x213), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetTechnolgyConstChipModeOn();
        [DispId(0x214), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetTechnolgyConstChipModeOff();
        /// <summary>
        /// Takes a tool id and a tech_id plus a feed rate and returns an int. The next member
        /// follows the same pattern with a workingstep id in place of the tool id.
        /// </summary>
        [DispId(0x215), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int SetTechnologyFeedInTool([In] int tl_id, [In] int tech_id, [In] double Feedrate);
        [DispId(0x216), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int SetTechnologyFeedInWorkingstep([In] int ws_id, [In] int tech_id, [In] double Feedrate);
        [DispId(0x217), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int SetTechnologySpeedInTool([In] int tl_id, [In] int tech_id, [In] double SpindleSpeed);
        /// <summary>
        /// Mirrors SetTechnologySpeedInTool with ws_id in place of tl_id and also returns an int.
        /// The name is spelled as declared, which differs from SetTechnologySpeedInTool, so both
        /// names must be used exactly.
        /// </summary>
        [DispId(0x218), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int SetTechologySpeedInWorkingstep([In] int ws_id, [In] int tech_id, [In] double SpindleSpeed);
    }
}
