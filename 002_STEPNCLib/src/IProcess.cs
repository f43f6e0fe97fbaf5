/*
 * Declares the managed view of a COM automation interface through which the program builds, edits
 * and saves machining process data held in an external COM object. Nearly every member takes an
 * int id first (ws_id, wp_id, tl_id, path_id, tech_id and others) followed by doubles, ints,
 * strings or a bool, and sets or adds data on that object. A few members return an int instead. No
 * member uses PreserveSig, so each still returns an HRESULT to the runtime; the runtime throws a
 * failing one as an exception and hands any int result back as the method's return value. No state
 * is kept on the managed side: all of it lives in the COM object behind the interface.
 */
namespace STEPNCLib {
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// ComImport means the runtime never supplies an implementation. Instances come from casting a
    /// COM object, which makes the runtime call QueryInterface with the Guid below. With no
    /// InterfaceTypeAttribute the interface is treated as dual, so early-bound calls go through
    /// vtable slots in declaration order, after the IUnknown and IDispatch slots. The DispIds
    /// matter only to late-bound IDispatch callers. Inserting, removing or reordering a method
    /// therefore shifts every later slot and sends calls to the wrong server method.
    /// TypeLibTypeAttribute only records the imported type-library flags.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("84183B3D-2FA8-403E-93ED-6B521D63E796")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IProcess {
        
        /// <summary>
        /// PlaneRoughMilling and PlaneFinishMilling share one signature: a working-step id and two
        /// doubles. Every argument is [In], so nothing is copied back to the caller.
        /// </summary>
        [DispIdAttribute(1)]
        void PlaneRoughMilling(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double allowance, 
                    [InAttribute()] double axial_depth);
        
        [DispIdAttribute(2)]
        void PlaneFinishMilling(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double allowance, 
                    [InAttribute()] double axial_depth);
        
        /// <summary>
        /// DispIds jump from 2 to 4 here, which affects only lookups by number. The bottom-and-side
        /// variants take a side and a bottom allowance before the radial and axial depths, while
        /// the side-only variants at DispIds 5 and 7 drop the bottom allowance. COM arguments are
        /// positional, so swapping two doubles still compiles and sends the values to the wrong
        /// parameters.
        /// </summary>
        [DispIdAttribute(4)]
        void BottomSideFinishMilling(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double side_allowance, 
                    [InAttribute()] double bottom_allowance, 
                    [InAttribute()] double radial_depth, 
                    [InAttribute()] double axial_depth);
        
        [DispIdAttribute(5)]
        void SideRoughMilling(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double side_allowance, 
                    [InAttribute()] double radial_depth, 
                    [InAttribute()] double axial_depth);
        
        [DispIdAttribute(6)]
        void BottomSideRoughMilling(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double side_allowance, 
                    [InAttribute()] double bottom_allowance, 
                    [InAttribute()] double radial_depth, 
                    [InAttribute()] double axial_depth);
        
        [DispIdAttribute(7)]
        void SideFinishMilling(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double side_allowance, 
                    [InAttribute()] double radial_depth, 
                    [InAttribute()] double axial_depth);
        
        /// <summary>
        /// Drilling, MultistepDrilling, Tapping, Reaming and Boring all start with ws_id and
        /// cutting_depth, and all carry dwell_time_bottom, feed_on_retract and previous_diameter.
        /// Those three sit at different positions in each, so callers must follow each signature
        /// rather than reuse one argument list.
        /// </summary>
        [DispIdAttribute(8)]
        void Drilling(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double cutting_depth, 
                    [InAttribute()] double dwell_time_bottom, 
                    [InAttribute()] double feed_on_retract, 
                    [InAttribute()] double previous_diameter);
        
        /// <summary>
        /// Eight doubles follow the id. dwell_time_step sits between feed_on_retract and
        /// previous_diameter, well away from dwell_time_bottom, and both are doubles, so the
        /// compiler cannot catch the two dwell values being transposed.
        /// </summary>
        [DispIdAttribute(9)]
        void MultistepDrilling(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double cutting_depth, 
                    [InAttribute()] double depth_of_step, 
                    [InAttribute()] double first_depth, 
                    [InAttribute()] double retract_distance, 
                    [InAttribute()] double dwell_time_bottom, 
                    [InAttribute()] double feed_on_retract, 
                    [InAttribute()] double dwell_time_step, 
                    [InAttribute()] double previous_diameter);
        
        /// <summary>
        /// compensation_chuck_required is an int, not a bool. The runtime passes the caller's
        /// 32-bit value unchanged instead of converting it to a VARIANT_BOOL.
        /// </summary>
        [DispIdAttribute(10)]
        void Tapping(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double cutting_depth, 
                    [InAttribute()] int compensation_chuck_required, 
                    [InAttribute()] double dwell_time_bottom, 
                    [InAttribute()] double feed_on_retract, 
                    [InAttribute()] double previous_diameter);
        
        /// <summary>
        /// Reaming and Boring have identical ten-argument signatures. After the shared drilling
        /// values come the int spindle_stop_at_bottom, a waiting position split into waiting_x,
        /// waiting_y and waiting_z, and finally depth_of_test_cut.
        /// </summary>
        [DispIdAttribute(11)]
        void Reaming(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double cutting_depth, 
                    [InAttribute()] double dwell_time_bottom, 
                    [InAttribute()] double feed_on_retract, 
                    [InAttribute()] double previous_diameter, 
                    [InAttribute()] int spindle_stop_at_bottom, 
                    [InAttribute()] double waiting_x, 
                    [InAttribute()] double waiting_y, 
                    [InAttribute()] double waiting_z, 
                    [InAttribute()] double depth_of_test_cut);
        
        [DispIdAttribute(12)]
        void Boring(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double cutting_depth, 
                    [InAttribute()] double dwell_time_bottom, 
                    [InAttribute()] double feed_on_retract, 
                    [InAttribute()] double previous_diameter, 
                    [InAttribute()] int spindle_stop_at_bottom, 
                    [InAttribute()] double waiting_x, 
                    [InAttribute()] double waiting_y, 
                    [InAttribute()] double waiting_z, 
                    [InAttribute()] double depth_of_test_cut);
        
        /// <summary>
        /// Inches and Millimeters take no arguments and return nothing, so any effect they have is
        /// on state inside the COM object.
        /// </summary>
        [DispIdAttribute(13)]
        void Inches();
        
        [DispIdAttribute(14)]
        void Millimeters();
        
        /// <summary>
        /// For each call the marshaler allocates a BSTR copy of the .NET string. Because the
        /// parameter is [In] only, the marshaler frees that copy when the call returns.
        /// </summary>
        [DispIdAttribute(15)]
        void Open238(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string file_name);
        
        [DispIdAttribute(16)]
        void SaveAsModules(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string file_name);
        
        /// <summary>
        /// SaveAsModules and SaveAsP21 share the same single-string signature, so the method
        /// chosen, not the argument, decides which save the server performs.
        /// </summary>
        [DispIdAttribute(17)]
        void SaveAsP21(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string file_name);
        
        [DispIdAttribute(18)]
        void Reset();
        
        [DispIdAttribute(19)]
        void OpenNewProject(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string file_name);
        
        /// <summary>
        /// material takes a workpiece id (wp_id) rather than a working-step id, as
        /// SetSurfacePropertyForWorkpiece and the SetMachineParameters calls also do.
        /// </summary>
        [DispIdAttribute(20)]
        void material(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string name);
        
        /// <summary>
        /// BlockRawpiece and CylinderRawpiece both take a name and a position x, y, z first. The
        /// block then takes length, width and height, and the cylinder takes length and diameter,
        /// so the cylinder call has one double fewer.
        /// </summary>
        [DispIdAttribute(21)]
        void BlockRawpiece(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string name, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z, 
                    [InAttribute()] double length, 
                    [InAttribute()] double width, 
                    [InAttribute()] double height);
        
        [DispIdAttribute(22)]
        void CylinderRawpiece(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string name, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z, 
                    [InAttribute()] double length, 
                    [InAttribute()] double diameter);
        
        [DispIdAttribute(23)]
        void RetractPlane(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double z);
        
        [DispIdAttribute(24)]
        void ToolIdentifier(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string identifier);
        
        /// <summary>
        /// DrillPointAdd and DrillWorkingstepAdd have the same signature (an id and three
        /// coordinates), so a call to the wrong one still compiles.
        /// </summary>
        [DispIdAttribute(25)]
        void DrillPointAdd(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z);
        
        /// <summary>
        /// CoolantOn, CoolantOff and CoolantMist each take only the working-step id. They are
        /// separate slots rather than one call with a mode argument.
        /// </summary>
        [DispIdAttribute(26)]
        void CoolantOn(
                    [InAttribute()] int ws_id);
        
        [DispIdAttribute(27)]
        void CoolantOff(
                    [InAttribute()] int ws_id);
        
        [DispIdAttribute(28)]
        void CoolantMist(
                    [InAttribute()] int ws_id);
        
        [DispIdAttribute(29)]
        void DrillWorkingstepAdd(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double x, 
                    [InAttribute()] double y, 
                    [InAttribute()] double z);
        
        /// <summary>
        /// The int comes back through the COM retval. If the HRESULT signals failure, the runtime
        /// throws instead of returning a value.
        /// </summary>
        [DispIdAttribute(30)]
        int SecondWorkingstep(
                    [InAttribute()] int first_ws_id);
        
        /// <summary>
        /// Shutdown takes no arguments. Releasing the managed reference to the COM object is a
        /// separate matter for the runtime or Marshal.ReleaseComObject, not something this call
        /// does.
        /// </summary>
        [DispIdAttribute(31)]
        void Shutdown();
        
        [DispIdAttribute(32)]
        void ClearancePlane(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double z);
        
        /// <summary>
        /// Returns an int built from feed and speed, with feed first. FindOrMakeTechologyCSS at
        /// DispId 43 adds max_speed and also returns an int. With SecondWorkingstep, these are the
        /// only members among DispIds 1 to 73 that return a value.
        /// </summary>
        [DispIdAttribute(33)]
        int FindOrMakeTechnology(
                    [InAttribute()] double feed, 
                    [InAttribute()] double speed);
        
        /// <summary>
        /// path_id and tech_id are both plain ints, so the compiler cannot catch the two being
        /// swapped.
        /// </summary>
        [DispIdAttribute(34)]
        void SetTechnologyForPath(
                    [InAttribute()] int path_id, 
                    [InAttribute()] int tech_id);
        
        /// <summary>
        /// The two SetSurfaceProperty calls differ only in whether the id is wp_id or ws_id. Their
        /// string parameter is named value in one and val in the other, which matters only to
        /// callers using named arguments.
        /// </summary>
        [DispIdAttribute(35)]
        void SetSurfacePropertyForWorkpiece(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string value);
        
        [DispIdAttribute(36)]
        void SetSurfacePropertyForWorkingstep(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string val);
        
        /// <summary>
        /// The four doubles run feed, spindle_power, spindle_speed, spindle_torque. Speed is third
        /// here, while FindOrMakeTechnology takes feed then speed directly.
        /// </summary>
        [DispIdAttribute(37)]
        void SetMachineParametersSpeedFeed(
                    [InAttribute()] int wp_id, 
                    [InAttribute()] double feed, 
                    [InAttribute()] double spindle_power, 
                    [InAttribute()] double spindle_speed, 
                    [InAttribute()] double spindle_torque);
        
        [DispIdAttribute(38)]
        void SetCuttingComponentParametersLifeMaterial(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] double life, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string material);
        
        /// <summary>
        /// The tool setters take tl_id and a single value. Nominal and current forms are distinct
        /// slots: SetToolLength versus SetToolCurrentLength, and likewise for diameter and corner
        /// radius.
        /// </summary>
        [DispIdAttribute(39)]
        void SetToolLength(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] double length);
        
        [DispIdAttribute(40)]
        void SetToolDiameter(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] double diameter);
        
        [DispIdAttribute(41)]
        void SetPathDepth(
                    [InAttribute()] int path_id, 
                    [InAttribute()] double depth);
        
        [DispIdAttribute(42)]
        void SetPathOvercut(
                    [InAttribute()] int path_id, 
                    [InAttribute()] double overcut);
        
        [DispIdAttribute(43)]
        int FindOrMakeTechologyCSS(
                    [InAttribute()] double feed, 
                    [InAttribute()] double speed, 
                    [InAttribute()] double max_speed);
        
        [DispIdAttribute(44)]
        void SetOverride(
                    [InAttribute()] int pt_id, 
                    [InAttribute()] double value);
        
        /// <summary>
        /// InitializeOverrides takes wp_ws_tp_id and passes only_cross as a raw 32-bit int, like
        /// the other int flags in this interface. SetOverride instead takes pt_id and a single
        /// double.
        /// </summary>
        [DispIdAttribute(45)]
        void InitializeOverrides(
                    [InAttribute()] int wp_ws_tp_id, 
                    [InAttribute()] double initial_value, 
                    [InAttribute()] int only_cross);
        
        [DispIdAttribute(46)]
        void SetToolCornerRadius(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] double radius);
        
        [DispIdAttribute(47)]
        void SetToolCurrentLength(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] double current_length);
        
        [DispIdAttribute(48)]
        void SetToolCurrentDiameter(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] double current_diameter);
        
        [DispIdAttribute(49)]
        void SetToolCurrentCornerRadius(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] double current_corner_radius);
        
        /// <summary>
        /// The six doubles form a start triple (reduced cut, reduced feed, depth) followed by an
        /// end triple in the same order.
        /// </summary>
        [DispIdAttribute(50)]
        void DrillingStrategy(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double reduced_cut_at_start, 
                    [InAttribute()] double reduced_feed_at_start, 
                    [InAttribute()] double depth_of_start, 
                    [InAttribute()] double reduced_cut_at_end, 
                    [InAttribute()] double reduced_feed_at_end, 
                    [InAttribute()] double depth_of_end);
        
        /// <summary>
        /// Each approach strategy at DispIds 51 to 56 has a retract counterpart exactly six ids
        /// later with the same parameters: tool axis with none, ramp with angle, zigzag with angle
        /// then width, helix with radius then angle, air angle with angle then travel_length, and
        /// air tangent with radius.
        /// </summary>
        [DispIdAttribute(51)]
        void MillingStrategyApproachPlungeToolaxis(
                    [InAttribute()] int ws_id);
        
        [DispIdAttribute(52)]
        void MillingStrategyApproachPlungeRamp(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double angle);
        
        [DispIdAttribute(53)]
        void MillingStrategyApproachPlungeZigzag(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double angle, 
                    [InAttribute()] double width);
        
        [DispIdAttribute(54)]
        void MillingStrategyApproachPlungeHelix(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double radius, 
                    [InAttribute()] double angle);
        
        [DispIdAttribute(55)]
        void MillingStrategyApproachAirAngle(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double angle, 
                    [InAttribute()] double travel_length);
        
        [DispIdAttribute(56)]
        void MillingStrategyApproachAirTangent(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double radius);
        
        [DispIdAttribute(57)]
        void MillingStrategyRetractPlungeToolaxis(
                    [InAttribute()] int ws_id);
        
        [DispIdAttribute(58)]
        void MillingStrategyRetractPlungeRamp(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double angle);
        
        [DispIdAttribute(59)]
        void MillingStrategyRetractPlungeZigzag(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double angle, 
                    [InAttribute()] double width);
        
        [DispIdAttribute(60)]
        void MillingStrategyRetractPlungeHelix(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double radius, 
                    [InAttribute()] double angle);
        
        [DispIdAttribute(61)]
        void MillingStrategyRetractAirAngle(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double angle, 
                    [InAttribute()] double travel_length);
        
        [DispIdAttribute(62)]
        void MillingStrategyRetractAirTangent(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] double radius);
        
        /// <summary>
        /// The center and explicit 2.5D strategies take only ws_id. The contour spiral and parallel
        /// strategies add cutmode and rotation_direction as BSTR strings, whose accepted values are
        /// decided by the server.
        /// </summary>
        [DispIdAttribute(63)]
        void MillingStrategyTwo5dCenterMilling(
                    [InAttribute()] int ws_id);
        
        [DispIdAttribute(64)]
        void MillingStrategyTwo5dExplicitStrategy(
                    [InAttribute()] int ws_id);
        
        [DispIdAttribute(65)]
        void MillingStrategyTwo5dContourSpiral(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string cutmode, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string rotation_direction);
        
        [DispIdAttribute(66)]
        void MillingStrategyTwo5dContourParallel(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string cutmode, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string rotation_direction);
        
        /// <summary>
        /// ContourBidirectional and BidirectionalContour at DispId 69 have identical parameter
        /// lists: three strings followed by fi, fj, fk. Only the method name selects between them.
        /// </summary>
        [DispIdAttribute(67)]
        void MillingStrategyTwo5dContourBidirectional(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string spiral_cutmode, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string rotation_direction, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string stepover_direction, 
                    [InAttribute()] double fi, 
                    [InAttribute()] double fj, 
                    [InAttribute()] double fk);
        
        /// <summary>
        /// In all four directional strategies (DispIds 67 to 70), the doubles fi, fj and fk come
        /// last. What varies is the strings before them.
        /// </summary>
        [DispIdAttribute(68)]
        void MillingStrategyTwo5dBidirectional(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string stepover_direction, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string stroke_connection_strategy, 
                    [InAttribute()] double fi, 
                    [InAttribute()] double fj, 
                    [InAttribute()] double fk);
        
        [DispIdAttribute(69)]
        void MillingStrategyTwo5dBidirectionalContour(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string spiral_cutmode, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string rotation_direction, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string stepover_direction, 
                    [InAttribute()] double fi, 
                    [InAttribute()] double fj, 
                    [InAttribute()] double fk);
        
        [DispIdAttribute(70)]
        void MillingStrategyTwo5dUnidirectional(
                    [InAttribute()] int ws_id, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string cutmode, 
                    [InAttribute()] double fi, 
                    [InAttribute()] double fj, 
                    [InAttribute()] double fk);
        
        /// <summary>
        /// The flute count is an int, unlike the other tool setters in this block, which take
        /// doubles.
        /// </summary>
        [DispIdAttribute(71)]
        void SetToolFluteCount(
                    [InAttribute()] int tl_id, 
                    [InAttribute()] int flute_count);
        
        /// <summary>
        /// SetTechnologySpeed and SetTechnologyFeed take only a tech_id and a double and return
        /// nothing.
        /// </summary>
        [DispIdAttribute(72)]
        void SetTechnologySpeed(
                    [InAttribute()] int tech_id, 
                    [InAttribute()] double spindle_speed);
        
        [DispIdAttribute(73)]
        void SetTechnologyFeed(
                    [InAttribute()] int tech_id, 
                    [InAttribute()] double Feedrate);

        // Members the program calls that the imported declarations left out.
        [DispId(0x200)]
        void ReadCrossSectionData([In, MarshalAs(UnmanagedType.BStr)] string file_name, [In] int ws_id);
        /// <summary>
        /// The members below carry DispIds 0x200 (512) through 0x218 (536), one per declaration, 25
        /// in all. For early-bound calls their vtable slots follow SetTechnologyFeed in this order,
        /// starting with ReadCrossSectionData, so the sequence must match the server's layout.
        /// </summary>
        [DispId(0x201)]
        void SetToolOverallAssemblyLength([In] int tl_id, [In] double value);
        [DispId(0x202)]
        void SetToolCuttingEdgeAngle([In] int tl_id, [In] double value);
        [DispId(0x203)]
        void SetToolTipAngle([In] int tl_id, [In] double value);
        [DispId(0x204)]
        void SetToolFluteLength([In] int tl_id, [In] double value);
        [DispId(0x205)]
        void SetToolExpectedLife([In] int tl_id, [In] double value);
        [DispId(0x206)]
        void SetToolThreadPitch([In] int tl_id, [In] double value);
        [DispId(0x207)]
        void SetToolThreadSize([In] int tl_id, [In] double value);
        /// <summary>
        /// SetToolTaperThreadCount takes a double, while SetToolFluteCount takes an int, so an int
        /// argument here is silently widened by C#.
        /// </summary>
        [DispId(0x208)]
        void SetToolTaperThreadCount([In] int tl_id, [In] double value);
        [DispId(0x209)]
        void SetToolRecommendedFeed([In] int tl_id, [In] double value);
        [DispId(0x20a)]
        void SetToolRecommendedSpeed([In] int tl_id, [In] double value);
        /// <summary>
        /// The setters from 0x20b to 0x20e pass their value as a BSTR, allocated and freed per call
        /// like the file names above.
        /// </summary>
        [DispId(0x20b)]
        void SetToolHandOfCut([In] int tl_id, [In, MarshalAs(UnmanagedType.BStr)] string value);
        [DispId(0x20c)]
        void SetToolMaterial([In] int tl_id, [In, MarshalAs(UnmanagedType.BStr)] string value);
        [DispId(0x20d)]
        void SetToolMaterialStandard([In] int tl_id, [In, MarshalAs(UnmanagedType.BStr)] string value);
        [DispId(0x20e)]
        void SetToolThreadFormType([In] int tl_id, [In, MarshalAs(UnmanagedType.BStr)] string value);
        /// <summary>
        /// A bool with no MarshalAs is marshaled in COM interface methods as a VARIANT_BOOL by
        /// default: true goes across as -1 and false as 0.
        /// </summary>
        [DispId(0x20f)]
        void SetToolCoolantThroughTool([In] int tl_id, [In] bool value);
        /// <summary>
        /// SetMachineParametersMachineName and SetMachineParametersDelete take wp_id, matching
        /// SetMachineParametersSpeedFeed.
        /// </summary>
        [DispId(0x210)]
        void SetMachineParametersMachineName([In] int wp_id, [In, MarshalAs(UnmanagedType.BStr)] string name);
        [DispId(0x211)]
        void SetMachineParametersDelete([In] int wp_id);
        /// <summary>
        /// IsOn returns an int, while the On and Off calls return nothing. None of the three takes
        /// an id.
        /// </summary>
        [DispId(0x212)]
        int SetTechnolgyConstChipModeIsOn();
        [DispId(0x213)]
        void SetTechnolgyConstChipModeOn();
        [DispId(0x214)]
        void SetTechnolgyConstChipModeOff();
        /// <summary>
        /// The four InTool and InWorkingstep setters take an owning id (tl_id or ws_id), a tech_id
        /// and a double, and return an int. SetTechnologySpeed and SetTechnologyFeed, by contrast,
        /// take only tech_id and return nothing.
        /// </summary>
        [DispId(0x215)]
        int SetTechnologyFeedInTool([In] int tl_id, [In] int tech_id, [In] double Feedrate);
        [DispId(0x216)]
        int SetTechnologyFeedInWorkingstep([In] int ws_id, [In] int tech_id, [In] double Feedrate);
        [DispId(0x217)]
        int SetTechnologySpeedInTool([In] int tl_id, [In] int tech_id, [In] double SpindleSpeed);
        /// <summary>
        /// Being last, this is the only position after which a member can be added without shifting
        /// any existing slot.
        /// </summary>
        [DispId(0x218)]
        int SetTechologySpeedInWorkingstep([In] int ws_id, [In] int tech_id, [In] double SpindleSpeed);
    }
}
