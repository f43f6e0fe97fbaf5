/*
 * Declares the managed COM class for the finder component. Every member is an extern call that the
 * runtime routes by DispId into the registered COM object, so no managed code runs in this class.
 * Data moves through integer ids: an open call (Open238, Open224 or OpenNewProject) loads a
 * project inside the component. GetMainWorkplan and the many Count/Next pairs then hand out ids
 * for workplans, working steps, paths, curves, features, tools and technologies, and those ids go
 * into further getters. Numbers come back through out parameters and text through BSTRs. Unit
 * switches, the export-transform toggles, the cursor calls, Reset and Shutdown change state the
 * COM object keeps between calls, so the order of calls decides what later getters return.
 */
namespace STEPNCLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// COM class wrapper for the machining-data component; every member below forwards to it
    /// through COM interop, so the runtime must be able to create the registered COM class
    /// identified by this GUID. The class exposes no interface of its own
    /// (ClassInterfaceType.None); callers reach it through IFinder or Finder.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("6B019C37-88F8-4AC1-8B8B-F1C96B35BF00")]
    [TypeLibTypeAttribute(((System.Int16)(TypeLibTypeFlags.FCanCreate)))]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class FinderClass : IFinder, Finder {
        
        /// <summary>
        /// Every member is an extern InternalCall, so the runtime dispatches it into the COM object
        /// and no managed body runs. The DispId must match the component's type library;
        /// renumbering or reusing one sends the call to a different native method.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(1)]
        public virtual extern void Open238([In()] [MarshalAs(UnmanagedType.BStr)] string file_name);
        
        /// <summary>
        /// Takes no id, so it answers for whatever project the component currently holds. The
        /// marshaller turns the returned BSTR into a managed string, and a null BSTR arrives as
        /// null.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProjectName();
        
        /// <summary>
        /// Here wp_id names a workpiece, while the same parameter name on the workplan getters
        /// names a workplan. The signature cannot tell the two apart, so which kind of id is valid
        /// is up to the component.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWorkpieceName([In()] int wp_id);
        
        /// <summary>
        /// Returns an id, not an object; it is the wp_id to pass to the workplan getters below.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(4)]
        public virtual extern int GetMainWorkplan();
        
        /// <summary>
        /// Accepts the id from GetMainWorkplan or a workplan id reached through the executable
        /// enumerations further down.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWorkplanName([In()] int wp_id);
        
        /// <summary>
        /// This is the size that bounds the index passed to GetWorkingstep and GetWorkingstepName
        /// for the same wp_id. Read it again after any call that reloads the project, because ids
        /// from an earlier load are not carried over.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(6)]
        public virtual extern int GetWorkplanSize([In()] int wp_id);
        
        /// <summary>
        /// Index-based enumeration: pair it with GetWorkplanSize for the same wp_id and keep index
        /// below that size. The result is a working-step id for the ws_id parameters.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(7)]
        public virtual extern int GetWorkingstep([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// Addresses the step by plan and position rather than by working-step id.
        /// GetWorkingstepName2 takes the ws_id that GetWorkingstep returns instead.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWorkingstepName([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// Takes the working-step id from GetWorkingstep, not the plan id. Its result bounds the
        /// index of GetWorkingstepPathNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(9)]
        public virtual extern int GetWorkingstepPathCount([In()] int ws_id);
        
        /// <summary>
        /// Count-and-next pattern: read GetWorkingstepPathCount first, then call this for each
        /// index below it. is_contact is returned as an int flag, not a bool, so test it against
        /// zero.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(10)]
        public virtual extern int GetWorkingstepPathNext([In()] int ws_id, [In()] int index, out int is_contact);
        
        /// <summary>
        /// Expects the path_id that GetWorkingstepPathNext returns. The count bounds the index for
        /// GetPathCurveNext on the same path.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(11)]
        public virtual extern int GetPathCurveCount([In()] int path_id);
        
        /// <summary>
        /// is_arc picks the follow-up call for the returned curve id: GetPathArc for arcs, the
        /// polyline point calls for everything else.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(12)]
        public virtual extern int GetPathCurveNext([In()] int path_id, [In()] int index, out int is_arc);
        
        /// <summary>
        /// Expects the curve_id from GetPathCurveNext. It bounds the index for both
        /// GetPathPolylinePointNext and GetPathPolylinePointNextID on that curve.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(13)]
        public virtual extern int GetPathPolylinePointCount([In()] int curve_id);
        
        /// <summary>
        /// The point is returned through three out doubles rather than a struct, so every call
        /// crosses COM once per point; large tool paths therefore make many calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(14)]
        public virtual extern void GetPathPolylinePointNext([In()] int curve_id, [In()] int index, out double x, out double y, out double z);
        
        /// <summary>
        /// ccw is an int flag set by the component; the arc data only applies when GetPathCurveNext
        /// reported is_arc for this curve id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(15)]
        public virtual extern void GetPathArc([In()] int curve_id, out double x, out double y, out double z, out double cx, out double cy, out double cz, out double radius, out int ccw);
        
        /// <summary>
        /// is_rapid and is_coolant_on are int flags; feed and RPM come back in whatever units the
        /// API unit calls below have set.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(16)]
        public virtual extern void GetPathProcess([In()] int path_id, out double feed, out double RPM, out int is_rapid, out int is_coolant_on);
        
        /// <summary>
        /// The parameter here is a working-step id while GetFeatureFaceNext takes wp_id; the names
        /// differ, so go by what the caller passes.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(26)]
        public virtual extern int GetFeatureFaceCount([In()] int ws_id);
        
        /// <summary>
        /// Keep index below GetFeatureFaceCount for the same id. The returned int is handed on as a
        /// face id, the kind GetFaceEdgeCount and GetFaceEdgeNextPoint take.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(27)]
        public virtual extern int GetFeatureFaceNext([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// This is a void call, so the three doubles are its only result. No return code says
        /// whether they were filled for this feature_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(28)]
        public virtual extern void GetFeatureAxisOrigin([In()] int feature_id, out double x, out double y, out double z);
        
        /// <summary>
        /// The int return travels alongside the out values; the shown code does not say whether it
        /// is an id or a status, so check it before trusting the outputs.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(30)]
        public virtual extern int GetFeaturePocketClosedRectangular([In()] int feature_id, out int profile_id, out double depth, out double length, out double width, out double orthogonal_radius, out double x, out double y, out double z);
        
        /// <summary>
        /// Uses the same out layout as the rectangular closed pocket, except that a single diameter
        /// replaces length, width and orthogonal_radius. Positional argument lists for the two
        /// calls therefore differ in length.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(31)]
        public virtual extern int GetFeaturePocketClosedCircular([In()] int feature_id, out int profile_id, out double depth, out double diameter, out double x, out double y, out double z);
        
        /// <summary>
        /// Reports only depth and location. The outline itself is read through profile_id with
        /// GetFeatureProfileSegmentCount and GetFeatureProfileSegmentNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(32)]
        public virtual extern int GetFeaturePocketClosedGeneral([In()] int feature_id, out int profile_id, out double depth, out double x, out double y, out double z);
        
        /// <summary>
        /// The three pocket-bottom calls that start here differ only in which shape values they
        /// output. GetFeaturePocketBottomType returns a string that a caller can use to choose
        /// among them.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(33)]
        public virtual extern int GetFeaturePocketBottomFlat([In()] int feature_id, out int bottom_id, out double planar_radius);
        
        /// <summary>
        /// Outputs a radius plus an x, y, z location for the radiused bottom.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(34)]
        public virtual extern int GetFeaturePocketBottomRadiused([In()] int feature_id, out int bottom_id, out double radius, out double x, out double y, out double z);
        
        /// <summary>
        /// Outputs nothing but bottom_id, because this bottom form has no dimensions.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(35)]
        public virtual extern int GetFeaturePocketBottomThrough([In()] int feature_id, out int bottom_id);
        
        /// <summary>
        /// Unlike the closed pockets, its first out parameter is named path_id rather than
        /// profile_id. The id that comes out there belongs to a different family of calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(37)]
        public virtual extern int GetFeaturePocketOpenGeneral([In()] int feature_id, out int path_id, out double depth, out double x, out double y, out double z);
        
        /// <summary>
        /// Adds sweep_angle next to radius. No parameter sets the unit of the angle.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(38)]
        public virtual extern int GetFeaturePocketOpenCircular([In()] int feature_id, out int path_id, out double depth, out double radius, out double sweep_angle, out double x, out double y, out double z);
        
        /// <summary>
        /// The hole_id output is the id that GetFeatureHoleBottomType and GetFeatureHoleTaperAngle
        /// take. The bottom calls below take feature_id instead.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(39)]
        public virtual extern int GetFeatureHole([In()] int feature_id, out int hole_id, out double depth, out double diameter, out double x, out double y, out double z);
        
        /// <summary>
        /// The hole-bottom calls are keyed by feature_id, while GetFeatureHoleBottomType is keyed
        /// by hole_id. Pass each call the kind of id its parameter names.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(40)]
        public virtual extern int GetFeatureHoleBottomThrough([In()] int feature_id, out int bottom_id);
        
        /// <summary>
        /// Outputs only bottom_id. The flat-with-radius variant that follows adds corner_radius.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(41)]
        public virtual extern int GetFeatureHoleBottomFlat([In()] int feature_id, out int bottom_id);
        
        /// <summary>
        /// Its one extra output over the plain flat bottom is corner_radius.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(42)]
        public virtual extern int GetFeatureHoleBottomFlatWithRadius([In()] int feature_id, out int bottom_id, out double corner_radius);
        
        /// <summary>
        /// Outputs a single radius for the spherical bottom.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(43)]
        public virtual extern int GetFeatureHoleBottomSpherical([In()] int feature_id, out int bottom_id, out double radius);
        
        /// <summary>
        /// Outputs two values for the cone end, tip_angle and tip_radius, in that order.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(44)]
        public virtual extern int GetFeatureHoleBottomConical([In()] int feature_id, out int bottom_id, out double tip_angle, out double tip_radius);
        
        /// <summary>
        /// Outputs the same length and width as the closed rectangular pocket but has no
        /// orthogonal_radius, so the two argument lists do not line up position for position.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(46)]
        public virtual extern int GetFeatureOutsideProfileClosedRectangular([In()] int feature_id, out int profile_id, out double depth, out double length, out double width, out double x, out double y, out double z);
        
        /// <summary>
        /// Has the same parameters, in the same order, as GetFeaturePocketClosedCircular, but sits
        /// on DispId 47 instead of 31.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(47)]
        public virtual extern int GetFeatureOutsideProfileClosedCircular([In()] int feature_id, out int profile_id, out double depth, out double diameter, out double x, out double y, out double z);
        
        /// <summary>
        /// Its signature is identical to GetFeatureOutsideProfileOpenGeneral, and only the DispId
        /// (48 here, 49 there) picks the component method. A caller that swaps the two names still
        /// compiles but asks the other question.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(48)]
        public virtual extern int GetFeatureOutsideProfileClosedGeneral([In()] int feature_id, out int profile_id, out double depth, out double x, out double y, out double z);
        
        /// <summary>
        /// Same parameters as the closed general variant above; DispId 49 is what routes it.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(49)]
        public virtual extern int GetFeatureOutsideProfileOpenGeneral([In()] int feature_id, out int profile_id, out double depth, out double x, out double y, out double z);
        
        /// <summary>
        /// length is its one shape value beyond depth and location.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(50)]
        public virtual extern int GetFeatureOutsideProfileOpenLinear([In()] int feature_id, out int profile_id, out double depth, out double length, out double x, out double y, out double z);
        
        /// <summary>
        /// Carries the same radius and sweep_angle pair as the open circular pocket.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(51)]
        public virtual extern int GetFeatureOutsideProfileOpenCircular([In()] int feature_id, out int profile_id, out double depth, out double radius, out double sweep_angle, out double x, out double y, out double z);
        
        /// <summary>
        /// Shares the length, width and x, y, z layout of the rectangular calls. depth sits in the
        /// same out position as in the other feature getters.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(52)]
        public virtual extern int GetFeaturePlanarFace([In()] int feature_id, out int profile_id, out double depth, out double length, out double width, out double x, out double y, out double z);
        
        /// <summary>
        /// Bosses are enumerated by index within one feature; use GetFeatureBossCount for the bound
        /// and GetFeatureBossType to choose between the rectangular, circular and general calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(53)]
        public virtual extern int GetFeatureBossRectangular([In()] int feature_id, [In()] int index, out int profile_id, out double height, out double length, out double width, out double x, out double y, out double z);
        
        /// <summary>
        /// Its second parameter is a boss index, unlike the single-feature getters. height takes
        /// the place that depth holds elsewhere.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(54)]
        public virtual extern int GetFeatureBossCircular([In()] int feature_id, [In()] int index, out int profile_id, out double height, out double diameter, out double x, out double y, out double z);
        
        /// <summary>
        /// Reports only height and location; the boss outline comes through profile_id, as with the
        /// general pocket.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(55)]
        public virtual extern int GetFeatureBossGeneral([In()] int feature_id, [In()] int index, out int profile_id, out double height, out double x, out double y, out double z);
        
        /// <summary>
        /// Returns the tool number as a string. GetToolNumberAsNumber returns it as an int for the
        /// same ws_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(56)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolNumber([In()] int ws_id);
        
        /// <summary>
        /// value_set reports whether the returned value is meaningful; check it before using the
        /// double, since the double may be a placeholder when unset.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(57)]
        public virtual extern double GetToolDiameter([In()] int ws_id, out int value_set);
        
        /// <summary>
        /// Follows the same value_set pattern as GetToolDiameter and is likewise keyed by
        /// working-step id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(58)]
        public virtual extern double GetToolCornerRadius([In()] int ws_id, out int value_set);
        
        /// <summary>
        /// These tool getters take a ws_id, so they describe the tool used by that step. They do
        /// not take a tool id from GetToolAllNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(59)]
        public virtual extern double GetToolHorizontalDistance([In()] int ws_id, out int value_set);
        
        /// <summary>
        /// Same flag-then-value pattern; the double counts only when value_set is nonzero.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(60)]
        public virtual extern double GetToolVerticalDistance([In()] int ws_id, out int value_set);
        
        /// <summary>
        /// Returns an angle. No parameter chooses its unit.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(61)]
        public virtual extern double GetToolAngle([In()] int ws_id, out int value_set);
        
        /// <summary>
        /// Keyed by ws_id. GetToolOverallAssemblyLength reads a related length keyed by tool id
        /// instead.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(62)]
        public virtual extern double GetToolLength([In()] int ws_id, out int value_set);
        
        /// <summary>
        /// Reset and Shutdown affect the state of the COM object; ids obtained before calling them
        /// should not be reused afterwards.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(63)]
        public virtual extern void Reset();
        
        /// <summary>
        /// Like Open238, this takes the file name as a BSTR; it is a separate entry point from
        /// opening an existing file.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(64)]
        public virtual extern void OpenNewProject([In()] [MarshalAs(UnmanagedType.BStr)] string file_name);
        
        /// <summary>
        /// Returns a bare double with no flag, so this signature alone cannot tell an unset plane
        /// from a real value.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(65)]
        public virtual extern double GetProcessRetractPlane([In()] int ws_id);
        
        /// <summary>
        /// Takes no id and reads the rawpiece of the open project. The int return comes alongside
        /// six outputs: three for position and three for size.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(66)]
        public virtual extern int GetRawpieceBlock(out double x, out double y, out double z, out double length, out double width, out double height);
        
        /// <summary>
        /// Gives only length and diameter besides position. GetRawpieceCylinderAsBlock reports the
        /// same kind of stock as six block values.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(67)]
        public virtual extern int GetRawpieceCylinder(out double x, out double y, out double z, out double length, out double diameter);
        
        /// <summary>
        /// Keyed by wp_id. GetMaterialCount and GetMaterialByIndex list materials without any id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(68)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMaterialName([In()] int wp_id);
        
        /// <summary>
        /// Outputs four doubles. The multistep variant appends four more, while tapping inserts an
        /// int chuck_required after cutting_depth, so argument lists cannot be reused between these
        /// calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(69)]
        public virtual extern int GetOperationDrilling([In()] int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter);
        
        /// <summary>
        /// Its first four outputs match GetOperationDrilling in name and order, and the last four
        /// carry the stepping values.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(70)]
        public virtual extern int GetOperationMultistepDrilling([In()] int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter, out double depth_of_step, out double first_depth, out double retract_distance, out double dwell_time_step);
        
        /// <summary>
        /// chuck_required is an int flag placed between doubles. It is the only output here that is
        /// not a double.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(71)]
        public virtual extern int GetOperationTapping([In()] int ws_id, out double cutting_depth, out int chuck_required, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter);
        
        /// <summary>
        /// Returns a bare double like the retract plane, with no flag to say whether it was set.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(72)]
        public virtual extern double GetProcessClearancePlane([In()] int ws_id);
        
        /// <summary>
        /// GetProcessFeedUnit returns the unit string for the same ws_id; read both together before
        /// comparing feeds across steps.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(73)]
        public virtual extern double GetProcessFeed([In()] int ws_id);
        
        /// <summary>
        /// Returns a string. GetToolUsingIdentifier maps such a string back to an int tool id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(74)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolIdentifier([In()] int ws_id);
        
        /// <summary>
        /// Takes the ws_id directly, so no plan id or index is needed.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(75)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWorkingstepName2([In()] int ws_id);
        
        /// <summary>
        /// Counts over the whole project, independent of any workplan, and bounds the index of
        /// GetToolAllNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(76)]
        public virtual extern int GetToolAllCount();
        
        /// <summary>
        /// Returns a tool id, the kind passed to the tl_id and tool_id parameters further down.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(77)]
        public virtual extern int GetToolAllNext([In()] int index);
        
        /// <summary>
        /// Does a reverse lookup from the string that GetToolNumber returns; the int result is a
        /// tool id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(78)]
        public virtual extern int GetToolUsingNumber([In()] [MarshalAs(UnmanagedType.BStr)] string id);
        
        /// <summary>
        /// Does a reverse lookup from the string that GetToolIdentifier returns.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(79)]
        public virtual extern int GetToolUsingIdentifier([In()] [MarshalAs(UnmanagedType.BStr)] string identifier);
        
        /// <summary>
        /// Bounds the index of GetDrillPoint for the same ws_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(80)]
        public virtual extern int GetDrillPointCount([In()] int ws_id);
        
        /// <summary>
        /// Returns one point per COM call, as the polyline point calls do.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(81)]
        public virtual extern void GetDrillPoint([In()] int ws_id, [In()] int index, out double x, out double y, out double z);
        
        /// <summary>
        /// Pair it with GetProcessSpeedUnit to get the unit string for the same step.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(82)]
        public virtual extern double GetProcessSpeed([In()] int ws_id);
        
        /// <summary>
        /// Reports coolant as a string per working step. GetPathProcess reports coolant per path as
        /// an int flag instead.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(83)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProcessCoolant([In()] int ws_id);
        
        /// <summary>
        /// Returns a units string for the project rawpiece. GetWorkpieceUnits gives the same kind
        /// of string per workpiece id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(85)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetRawpieceUnits();
        
        /// <summary>
        /// profile_id comes from a feature getter's profile_id output or from GetFeatureProfile.
        /// The count bounds GetFeatureProfileSegmentNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(86)]
        public virtual extern int GetFeatureProfileSegmentCount([In()] int profile_id);
        
        /// <summary>
        /// is_arc is an int flag for the returned segment id, as in GetPathCurveNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(87)]
        public virtual extern int GetFeatureProfileSegmentNext([In()] int profile_id, [In()] int index, out int is_arc);
        
        /// <summary>
        /// Takes and returns nothing. A failed HRESULT from the component reaches the caller only
        /// as a COM exception.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(88)]
        public virtual extern void Shutdown();
        
        /// <summary>
        /// The returned string is how a caller picks which shape-specific getter above fits the
        /// feature_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(89)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFeatureType([In()] int feature_id);
        
        /// <summary>
        /// Takes a compound feature id and bounds the index of GetCompoundFeatureNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(90)]
        public virtual extern int GetCompoundFeatureCount([In()] int compound_id);
        
        /// <summary>
        /// Each result is a feature id that can go back into GetFeatureType.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(91)]
        public virtual extern int GetCompoundFeatureNext([In()] int compound_id, [In()] int index);
        
        /// <summary>
        /// Outputs the curve's start point as three doubles. As a void call, it returns no status.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(92)]
        public virtual extern void GetPathCurveStartPoint([In()] int curve_id, out double x, out double y, out double z);
        
        /// <summary>
        /// Its parameter is named ws_id while GetFeatureAxisOrigin takes feature_id, so check which
        /// id the caller holds. The direction comes back as i, j, k.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(93)]
        public virtual extern void GetFeatureAxisDirection([In()] int ws_id, out double i, out double j, out double k);
        
        /// <summary>
        /// Uses a, b, c for the reference direction, the same naming as the nine-value placement
        /// outputs further down.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(94)]
        public virtual extern void GetFeatureAxisRefDirection([In()] int ws_id, out double a, out double b, out double c);
        
        /// <summary>
        /// Its parameter is named ws_id while the boss getters take feature_id. The index only
        /// lines up if the caller passes the same id to both.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(95)]
        public virtual extern int GetFeatureBossCount([In()] int ws_id);
        
        /// <summary>
        /// Returns a bare double per step. It is separate from the depth outputs of the shape
        /// getters.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(96)]
        public virtual extern double GetFeatureDepth([In()] int ws_id);
        
        /// <summary>
        /// Returns an int, which C# does not convert to bool implicitly, so compare it with zero.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(98)]
        public virtual extern int IsRough([In()] int ws_id);
        
        /// <summary>
        /// Independent of IsRough; the caller queries both for the same ws_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(99)]
        public virtual extern int IsFinish([In()] int ws_id);
        
        /// <summary>
        /// Returns all four values at once. GetOperationMillingBottom, Side and BottomAndSide
        /// return subsets of the same names.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(100)]
        public virtual extern int GetOperationMilling([In()] int ws_id, out double bottom_allowance, out double side_allowance, out double axial_depth, out double radial_depth);
        
        /// <summary>
        /// Returns a profile id for the segment calls and for GetFeatureProfileZcoordinate.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(101)]
        public virtual extern int GetFeatureProfile([In()] int ws_id);
        
        /// <summary>
        /// Returns one double per profile id, with no flag.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(102)]
        public virtual extern double GetFeatureProfileZcoordinate([In()] int profile_id);
        
        /// <summary>
        /// Turns a working-step id into the feature id that the shape getters expect.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(103)]
        public virtual extern int GetFeatureID([In()] int ws_id);
        
        /// <summary>
        /// Returns a profile id; GetFeatureProfileAtEnd is its counterpart on DispId 124.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(104)]
        public virtual extern int GetFeatureProfileAtStart([In()] int ws_id);
        
        /// <summary>
        /// Counts features over the whole project, not per workplan, and bounds the index of
        /// GetFeatureAllNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(105)]
        public virtual extern int GetFeatureAllCount();
        
        /// <summary>
        /// Each result is a feature id for the feature getters.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(106)]
        public virtual extern int GetFeatureAllNext([In()] int index);
        
        /// <summary>
        /// Unlike the other file-name parameters this one lacks the In attribute, but it is still
        /// marshalled as a BSTR.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(107)]
        public virtual extern void Open224([MarshalAs(UnmanagedType.BStr)] string file_name);
        
        /// <summary>
        /// Reads from a profile_id rather than a feature id. It outputs a width and two
        /// radius-and-angle pairs.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(108)]
        public virtual extern int GetFeatureProfileSquareU([In()] int profile_id, out double width, out double first_radius, out double first_angle, out double second_radius, out double second_angle);
        
        /// <summary>
        /// Has the same output layout as the closed rectangular pocket on DispId 30, but dispatches
        /// to DispId 109.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(109)]
        public virtual extern int GetFeaturePocketOpenRectangular([In()] int feature_id, out int profile_id, out double depth, out double length, out double width, out double orthogonal_radius, out double x, out double y, out double z);
        
        /// <summary>
        /// Returns three ids in one call (profile, start and end) besides depth and location.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(110)]
        public virtual extern int GetFeatureSlot([In()] int feature_id, out int profile_id, out int start_id, out int end_id, out double depth, out double x, out double y, out double z);
        
        /// <summary>
        /// Takes fe_id and returns the direction as i, j, k alongside an int result.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(111)]
        public virtual extern int GetPathDirection([In()] int fe_id, out double i, out double j, out double k);
        
        /// <summary>
        /// Outputs nine values in one call: a profile id, three profile and tilt values, depth and
        /// location.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(112)]
        public virtual extern int GetFeatureStep([In()] int fe_id, out int profile_id, out double profile_angle, out double profile_radius, out double tilt_angle, out double depth, out double x, out double y, out double z);
        
        /// <summary>
        /// Keep index below GetMaterialCount, which is declared next.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(113)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMaterialByIndex([In()] int index);
        
        /// <summary>
        /// Takes no id; it is the bound for GetMaterialByIndex.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(114)]
        public virtual extern int GetMaterialCount();
        
        /// <summary>
        /// Returns the end type as a string and the two radii through out parameters; end_id comes
        /// from the start_id or end_id outputs of GetFeatureSlot.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(115)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFeatureSlotEnd([In()] int end_id, out double first_radius, out double second_radius);
        
        /// <summary>
        /// Declared before its count (DispId 116 against 117), but GetPathAxisCount still has to be
        /// read first to bound index.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(116)]
        public virtual extern int GetPathAxisNext([In()] int path_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetPathAxisNext for the same path_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(117)]
        public virtual extern int GetPathAxisCount([In()] int path_id);
        
        /// <summary>
        /// Uses the same radius and sweep_angle pair as the open circular calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(118)]
        public virtual extern int GetFeatureRoundedEnd([In()] int feature_id, out int profile_id, out double depth, out double radius, out double sweep_angle, out double x, out double y, out double z);
        
        /// <summary>
        /// Outputs location x, y, z, an axis i, j, k and a reference direction a, b, c: nine
        /// doubles for one placement.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(119)]
        public virtual extern int GetFeatureChamfer([In()] int feature_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        
        /// <summary>
        /// Bounds the index of GetFaceEdgeNextPoint for the same face_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(120)]
        public virtual extern int GetFaceEdgeCount([In()] int face_id);
        
        /// <summary>
        /// Each edge comes back as two endpoints, x1 to z1 and x2 to z2.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(121)]
        public virtual extern void GetFaceEdgeNextPoint([In()] int face_id, [In()] int index, out double x1, out double y1, out double z1, out double x2, out double y2, out double z2);
        
        /// <summary>
        /// SaveAsModules and SaveAsP21 write the current project to the given path; the two are
        /// separate entry points producing different output forms.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(122)]
        public virtual extern void SaveAsModules([In()] [MarshalAs(UnmanagedType.BStr)] string file_name);
        
        /// <summary>
        /// Returns void, so a failed write surfaces only as an exception from the COM call.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(123)]
        public virtual extern void SaveAsP21([In()] [MarshalAs(UnmanagedType.BStr)] string file_name);
        
        /// <summary>
        /// Returns a profile id, the counterpart of GetFeatureProfileAtStart.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(124)]
        public virtual extern int GetFeatureProfileAtEnd([In()] int ws_id);
        
        /// <summary>
        /// This profile shape reports only a width.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(125)]
        public virtual extern int GetFeatureProfileRoundedU([In()] int profile_id, out double width);
        
        /// <summary>
        /// Outputs a radius followed by the nine-value placement (location, axis, reference
        /// direction).
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(126)]
        public virtual extern int GetFeatureEdgeRound([In()] int feature_id, out double radius, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        
        /// <summary>
        /// Takes a radius in and returns twelve doubles: four points of x, y, z.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(127)]
        public virtual extern int GetCylindricalFaceEdgePoints([In()] int face_id, [In()] double radius, out double x1, out double y1, out double z1, out double x2, out double y2, out double z2, out double x3, out double y3, out double z3, out double x4, out double y4, out double z4);
        
        /// <summary>
        /// Returns an id per point instead of coordinates. Its index range is the same as for
        /// GetPathPolylinePointCount.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(128)]
        public virtual extern int GetPathPolylinePointNextID([In()] int curve_id, [In()] int index);
        
        /// <summary>
        /// Returns a technology id, the kind used by GetTechnologyWorkingstepCount and
        /// GetTechnologyWorkingstepNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(129)]
        public virtual extern int GetPathTechnologyID([In()] int path_id);
        
        /// <summary>
        /// Returned as a VARIANT (UnmanagedType.Struct) and surfaced as object; callers must cast
        /// it to whatever the component actually supplies.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(130)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetDesign();
        
        /// <summary>
        /// Counts technologies over the whole project and bounds the index of GetTechnologyAllNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(131)]
        public virtual extern int GetTechnologyAllCount();
        
        /// <summary>
        /// Returns the technology id and, in the same call, its feed and speed through out doubles.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(132)]
        public virtual extern int GetTechnologyAllNext([In()] int index, out double feed, out double speed);
        
        /// <summary>
        /// Has the same six-output layout as GetRawpieceBlock, position then length, width, height.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(133)]
        public virtual extern int GetRawpieceShape(out double x, out double y, out double z, out double length, out double width, out double height);
        
        /// <summary>
        /// Returns a tool id for the steps's tool, the kind the tl_id parameters take.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(134)]
        public virtual extern int GetWorkingstepTool([In()] int ws_id);
        
        /// <summary>
        /// Yields two hole ids. taper_hole_id is the kind of id GetFeatureHoleTaperAngle takes.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(135)]
        public virtual extern int GetFeatureHoleCountersunk([In()] int feature_id, out int constant_hole_id, out int taper_hole_id);
        
        /// <summary>
        /// Bounds the index of GetWorkingstepTechnologyNext for the same ws_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(136)]
        public virtual extern int GetWorkingstepTechnologyCount([In()] int ws_id);
        
        /// <summary>
        /// Each result is a technology id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(137)]
        public virtual extern int GetWorkingstepTechnologyNext([In()] int ws_id, [In()] int index);
        
        /// <summary>
        /// Takes a hole id, such as the taper_hole_id from GetFeatureHoleCountersunk, rather than a
        /// feature id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(138)]
        public virtual extern double GetFeatureHoleTaperAngle([In()] int hole_id);
        
        /// <summary>
        /// Outputs two hole ids, small_hole_id and large_hole_id, that go into the hole_id getters.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(139)]
        public virtual extern int GetFeatureHoleCounterbore([In()] int feature_id, out int small_hole_id, out int large_hole_id);
        
        /// <summary>
        /// Keyed by hole_id. The returned string is how a caller picks which hole-bottom getter
        /// applies.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(140)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFeatureHoleBottomType([In()] int hole_id);
        
        /// <summary>
        /// Reports cylindrical stock as the six block values of GetRawpieceBlock, so one block path
        /// in the caller can read either form.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(141)]
        public virtual extern int GetRawpieceCylinderAsBlock(out double x, out double y, out double z, out double length, out double width, out double height);
        
        /// <summary>
        /// Takes feed and speed doubles and returns a technology id. Pass the values in the same
        /// units that GetTechnologyAllNext reports.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(142)]
        public virtual extern int GetTechnologyByValue([In()] double feed, [In()] double speed);
        
        /// <summary>
        /// Takes no id and returns a string for the workpiece.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(143)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSurfacePropertyForWorkpiece();
        
        /// <summary>
        /// The per-step form of the surface-property string.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(144)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSurfacePropertyForWorkingstep([In()] int ws_id);
        
        /// <summary>
        /// The machine-parameter values are keyed by wp_id. Each has a matching unit-string getter
        /// on DispIds 200 to 203.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(145)]
        public virtual extern double GetMachineParametersFeedrate([In()] int wp_id);
        
        /// <summary>
        /// Its unit string comes from GetMachineParametersSpindlePowerUnit for the same wp_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(146)]
        public virtual extern double GetMachineParametersSpindlePower([In()] int wp_id);
        
        /// <summary>
        /// Its unit string comes from GetMachineParametersSpindleSpeedUnit.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(147)]
        public virtual extern double GetMachineParametersSpindleSpeed([In()] int wp_id);
        
        /// <summary>
        /// Its unit string comes from GetMachineParametersSpindleTorqueUnit.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(148)]
        public virtual extern double GetMachineParametersSpindleTorque([In()] int wp_id);
        
        /// <summary>
        /// Follows the same value_set pattern as the other tool getters, keyed by working-step id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(149)]
        public virtual extern double GetToolExpectedLife([In()] int ws_id, out int value_set);
        
        /// <summary>
        /// The result is a string, but value_set still has to be tested before trusting it.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(150)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolMaterial([In()] int ws_id, out int value_set);
        
        /// <summary>
        /// Keyed by tool id (tl_id), not by working-step id, unlike most of the tool getters above
        /// it.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(151)]
        public virtual extern double GetToolOverallAssemblyLength([In()] int tl_id, out int value_set);
        
        /// <summary>
        /// Returns a bare double for the path, with no flag.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(152)]
        public virtual extern double GetPathDepth([In()] int path_id);
        
        /// <summary>
        /// Returns a bare double for the path, like GetPathDepth.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(153)]
        public virtual extern double GetPathOvercut([In()] int path_id);
        
        /// <summary>
        /// Returns the step type as a string for the given ws_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(154)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWorkingstepType([In()] int ws_id);
        
        /// <summary>
        /// exe_id can be any executable. The Is... calls on DispIds 179 to 182 test the same ids as
        /// ints.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(155)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExecutableType([In()] int exe_id);
        
        /// <summary>
        /// These switch the unit system the API reports values in, so they change the numbers that
        /// later getters return; call them before reading, not between readings you intend to
        /// compare.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(156)]
        public virtual extern void APIUnitsMM();
        
        /// <summary>
        /// Switches the API to inch reporting. Values already read keep the numbers they were read
        /// with.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(157)]
        public virtual extern void APIUnitsInch();
        
        /// <summary>
        /// Its count is GetNestedExecutableCount on DispId 195, declared much further down.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(158)]
        public virtual extern int GetNestedExecutableNext([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// Returns a name for any executable id as a BSTR.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(159)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExecutableName([In()] int exe_id);
        
        /// <summary>
        /// Takes an executable id and returns the message text as a string.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(160)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFunctionDisplayMessage([In()] int exe_id);
        
        /// <summary>
        /// Takes no argument and returns nothing; like the other unit switches it affects only
        /// later reads.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(162)]
        public virtual extern void APIUnitsNative();
        
        /// <summary>
        /// Bounds the index of GetWorkplanProcessFeatureNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(163)]
        public virtual extern int GetWorkplanProcessFeatureCount([In()] int wp_id);
        
        /// <summary>
        /// Each result is a feature id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(164)]
        public virtual extern int GetWorkplanProcessFeatureNext([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetWorkplanFinalFeatureNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(165)]
        public virtual extern int GetWorkplanFinalFeatureCount([In()] int wp_id);
        
        /// <summary>
        /// Each result is a feature id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(166)]
        public virtual extern int GetWorkplanFinalFeatureNext([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// Returns the trajectory type of a path as a string.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(167)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetPathTrajectoryType([In()] int path_id);
        
        /// <summary>
        /// Units are passed as a string that the component interprets; the accepted values are
        /// defined by the component.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(168)]
        public virtual extern void APIUnitsFeed([In()] [MarshalAs(UnmanagedType.BStr)] string units);
        
        /// <summary>
        /// Takes a units string like APIUnitsFeed; the component decides which values it accepts.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(169)]
        public virtual extern void APIUnitsSpeed([In()] [MarshalAs(UnmanagedType.BStr)] string units);
        
        /// <summary>
        /// Takes no id and returns an int answer for the open project; compare it with zero.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(170)]
        public virtual extern int ContainsMilling();
        
        /// <summary>
        /// The turning counterpart of ContainsMilling, with the same int convention.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(171)]
        public virtual extern int ContainsTurning();
        
        /// <summary>
        /// Returns the unit string that goes with GetProcessFeed for this step.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(172)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProcessFeedUnit([In()] int ws_id);
        
        /// <summary>
        /// Returns the unit string that goes with GetProcessSpeed for this step.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(173)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProcessSpeedUnit([In()] int ws_id);
        
        /// <summary>
        /// Bounds the index of GetWorkplanToolNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(174)]
        public virtual extern int GetWorkplanToolCount([In()] int wp_id);
        
        /// <summary>
        /// Each result is a tool id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(175)]
        public virtual extern int GetWorkplanToolNext([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// Returns a single feature id per step, not a count.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(176)]
        public virtual extern int GetWorkingstepProcessFeature([In()] int ws_id);
        
        /// <summary>
        /// Bounds the index of GetWorkingstepFinalFeatureNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(177)]
        public virtual extern int GetWorkingstepFinalFeatureCount([In()] int ws_id);
        
        /// <summary>
        /// Each result is a feature id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(178)]
        public virtual extern int GetWorkingstepFinalFeatureNext([In()] int ws_id, [In()] int index);
        
        /// <summary>
        /// IsWorkingstep, IsNcFunction, IsProgramStructure and IsWorkplan, together with
        /// IsSelective and IsProbingWorkingstep, classify an exe_id. Run them before choosing the
        /// getters that fit it.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(179)]
        public virtual extern int IsWorkingstep([In()] int exe_id);
        
        /// <summary>
        /// Returns an int test on the exe_id; compare it with zero.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(180)]
        public virtual extern int IsNcFunction([In()] int exe_id);
        
        /// <summary>
        /// Same int convention as the other Is... tests.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(181)]
        public virtual extern int IsProgramStructure([In()] int exe_id);
        
        /// <summary>
        /// Test this before passing an exe_id to the workplan getters.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(182)]
        public virtual extern int IsWorkplan([In()] int exe_id);
        
        /// <summary>
        /// Keyed by wp_id, so it reports per workpiece, unlike GetRawpieceUnits.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(183)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWorkpieceUnits([In()] int wp_id);
        
        /// <summary>
        /// Takes no id. The overload that takes a wp_id is on DispId 0x212 (530), and C# picks
        /// between the two by their argument lists.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(184)]
        public virtual extern int GetWorkpieceShape(out double x, out double y, out double z, out double length, out double width, out double height);
        
        /// <summary>
        /// The parameter accepts either a working-step id or a feature id, as its name ws_or_fe_id
        /// says.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(185)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFeatureName([In()] int ws_or_fe_id);
        
        /// <summary>
        /// Returns the int form of the tool number, where GetToolNumber returns a string.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(186)]
        public virtual extern int GetToolNumberAsNumber([In()] int ws_id);
        
        /// <summary>
        /// Follows the same value_set pattern as the other ws_id tool getters.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(187)]
        public virtual extern double GetToolTipAngle([In()] int ws_id, out int value_set);
        
        /// <summary>
        /// SetUseStixExportTransformOn and Off toggle a setting inside the component that stays in
        /// effect for later calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(188)]
        public virtual extern void SetUseStixExportTransformOn();
        
        /// <summary>
        /// Turns the setting back off; it takes and returns nothing.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(189)]
        public virtual extern void SetUseStixExportTransformOff();
        
        /// <summary>
        /// Returns the availability as an int; compare it with zero before relying on the toggle.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(190)]
        public virtual extern int GetStixExportTransformAvailable();
        
        /// <summary>
        /// Its parameter is named eid and takes an executable id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(191)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFunctionExtendedNcDescription([In()] int eid);
        
        /// <summary>
        /// Outputs a point and an i, j, k axis for an arc curve, which adds to what GetPathArc
        /// outputs.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(192)]
        public virtual extern void GetPathArcAxis([In()] int curve_id, out double x, out double y, out double z, out double i, out double j, out double k);
        
        /// <summary>
        /// Takes a pocket id. The returned string is how a caller chooses among the pocket-bottom
        /// getters.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(193)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFeaturePocketBottomType([In()] int pocket_id);
        
        /// <summary>
        /// Takes the same feature_id and index as the boss getters. The returned string is how a
        /// caller chooses among them.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(194)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFeatureBossType([In()] int feature_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetNestedExecutableNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(195)]
        public virtual extern int GetNestedExecutableCount([In()] int exe_id);
        
        /// <summary>
        /// Bounds the index of GetWorkplanExecutableNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(196)]
        public virtual extern int GetWorkplanExecutableCount([In()] int wp_id);
        
        /// <summary>
        /// Takes a selective id; it bounds GetSelectiveExecutableNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(197)]
        public virtual extern int GetSelectiveExecutableCount([In()] int sl_id);
        
        /// <summary>
        /// Each result is an executable id for the Is... tests.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(198)]
        public virtual extern int GetWorkplanExecutableNext([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// Each result is an executable id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(199)]
        public virtual extern int GetSelectiveExecutableNext([In()] int sl_id, [In()] int index);
        
        /// <summary>
        /// The spelling Paramaters is part of the method name bound to DispId 200; renaming it
        /// would break source that calls it, though the dispatch itself goes by DispId.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(200)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMachineParamatersFeedrateUnit([In()] int wp_id);
        
        /// <summary>
        /// The unit string for GetMachineParametersSpindlePower.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(201)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMachineParametersSpindlePowerUnit([In()] int wp_id);
        
        /// <summary>
        /// The unit string for GetMachineParametersSpindleSpeed.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(202)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMachineParametersSpindleSpeedUnit([In()] int wp_id);
        
        /// <summary>
        /// The unit string for GetMachineParametersSpindleTorque.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(203)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMachineParametersSpindleTorqueUnit([In()] int wp_id);
        
        /// <summary>
        /// Outputs the four drilling values, three waiting coordinates and depth_of_test_cut: eight
        /// doubles.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(204)]
        public virtual extern int GetOperationBoring([In()] int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter, out double waiting_x, out double waiting_y, out double waiting_z, out double depth_of_test_cut);
        
        /// <summary>
        /// Its signature is identical to GetOperationBoring, so only DispId 205 (against 204)
        /// separates them.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(205)]
        public virtual extern int GetOperationReaming([In()] int ws_id, out double cutting_depth, out double dwell_time_bottom, out double feed_on_retract, out double previous_diameter, out double waiting_x, out double waiting_y, out double waiting_z, out double depth_of_test_cut);
        
        /// <summary>
        /// Returns the bottom subset: bottom_allowance and axial_depth.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(206)]
        public virtual extern int GetOperationMillingBottom([In()] int ws_id, out double bottom_allowance, out double axial_depth);
        
        /// <summary>
        /// Returns the side subset: side_allowance, axial_depth and radial_depth.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(207)]
        public virtual extern int GetOperationMillingSide([In()] int ws_id, out double side_allowance, out double axial_depth, out double radial_depth);
        
        /// <summary>
        /// Returns the same four values as GetOperationMilling, on its own DispId 208.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(208)]
        public virtual extern int GetOperationMillingBottomAndSide([In()] int ws_id, out double bottom_allowance, out double side_allowance, out double axial_depth, out double radial_depth);
        
        /// <summary>
        /// Takes no out parameters; only the int comes back.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(209)]
        public virtual extern int GetOperationMillingFreeform([In()] int ws_id);
        
        /// <summary>
        /// Returns an int per path; compare it with zero.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(210)]
        public virtual extern int GetPathRapid([In()] int path_id);
        
        /// <summary>
        /// Returns the curve type of a path as a string.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(211)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetPathCurveType([In()] int path_id);
        
        /// <summary>
        /// Returns a single technology id per step, where the Count/Next pair lists all of them.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(213)]
        public virtual extern int GetWorkingstepTechnologyMain([In()] int ws_id);
        
        /// <summary>
        /// Same int convention as the other Is... classifiers.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(214)]
        public virtual extern int IsSelective([In()] int exe_id);
        
        /// <summary>
        /// Same int convention as the other Is... classifiers.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(215)]
        public virtual extern int IsProbingWorkingstep([In()] int exe_id);
        
        /// <summary>
        /// Bounds the index of GetPathAreaCurveNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(216)]
        public virtual extern int GetPathAreaCurveCount([In()] int path_id);
        
        /// <summary>
        /// Each result is a curve id for GetPathAreaPolylinePointCount.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(217)]
        public virtual extern int GetPathAreaCurveNext([In()] int path_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetPathAreaPolylinePointNext for the same curve.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(218)]
        public virtual extern int GetPathAreaPolylinePointCount([In()] int curve_id);
        
        /// <summary>
        /// Returns a string alongside seven out doubles per point; index must stay below
        /// GetPathAreaPolylinePointCount for the same curve id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(219)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetPathAreaPolylinePointNext([In()] int curve_id, [In()] int index, out double RC_max, out double AC_max, out double X_offset, out double Y_offset, out double RD_max, out double RD_avg, out double RD_offset);
        
        /// <summary>
        /// Bounds the index of GetPathSpeedOverrideCurveNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(220)]
        public virtual extern int GetPathSpeedOverrideCurveCount([In()] int path_id);
        
        /// <summary>
        /// Each result is a curve id for the speed-override point calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(221)]
        public virtual extern int GetPathSpeedOverrideCurveNext([In()] int path_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetPathSpeedOverridePolylinePointNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(222)]
        public virtual extern int GetPathSpeedOverridePolylinePointCount([In()] int curve_id);
        
        /// <summary>
        /// Returns one double per point, with no coordinates.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(223)]
        public virtual extern double GetPathSpeedOverridePolylinePointNext([In()] int curve_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetPathAxisPolylinePointNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(224)]
        public virtual extern int GetPathAxisPolylinePointCount([In()] int curve_id);
        
        /// <summary>
        /// Each point is a direction i, j, k, one COM call per point.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(225)]
        public virtual extern void GetPathAxisPolylinePointNext([In()] int curve_id, [In()] int index, out double i, out double j, out double k);
        
        /// <summary>
        /// Returns the current value; nominal_set and current_set flag which of the two values
        /// exist, and nominal_value carries the nominal one. Test each flag before using its value.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(226)]
        public virtual extern double GetToolCurrentDiameter([In()] int tl_id, out int nominal_set, out int current_set, out double nominal_value);
        
        /// <summary>
        /// Same nominal/current flag pattern as GetToolCurrentDiameter, keyed by tool id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(227)]
        public virtual extern double GetToolCurrentCornerRadius([In()] int tl_id, out int nominal_set, out int current_set, out double nominal_value);
        
        /// <summary>
        /// Same nominal/current flag pattern, for length.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(228)]
        public virtual extern double GetToolCurrentLength([In()] int tl_id, out int nominal_set, out int current_set, out double nominal_value);
        
        /// <summary>
        /// The directory string also goes to GetToolISO13399NumericAttributeNext, so pass both
        /// calls the same value.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(229)]
        public virtual extern int GetToolISO13399NumericAttributeCount([In()] int tool_id, [In()] [MarshalAs(UnmanagedType.BStr)] string directory);
        
        /// <summary>
        /// Bounds GetToolISO13399StringAttributeNext for the same tool_id and directory.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(230)]
        public virtual extern int GetToolISO13399StringAttributeCount([In()] int tool_id, [In()] [MarshalAs(UnmanagedType.BStr)] string directory);
        
        /// <summary>
        /// The attribute name is the return value while value and type come back as BSTR out
        /// strings; the directory string must match the one passed to the matching count call.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(231)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolISO13399NumericAttributeNext([In()] int tool_id, [In()] int index, [In()] [MarshalAs(UnmanagedType.BStr)] string directory, [MarshalAs(UnmanagedType.BStr)] out string value, [MarshalAs(UnmanagedType.BStr)] out string type);
        
        /// <summary>
        /// Unlike the numeric form, it has no type output; the name comes back as the result and
        /// the text value through value.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(232)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolISO13399StringAttributeNext([In()] int tool_id, [In()] int index, [In()] [MarshalAs(UnmanagedType.BStr)] string directory, [MarshalAs(UnmanagedType.BStr)] out string value);
        
        /// <summary>
        /// Returns a string per working step.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(233)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolPartName([In()] int ws_id);
        
        /// <summary>
        /// Takes a tool id and returns an int id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(238)]
        public virtual extern int GetToolProductID([In()] int tl_id);
        
        /// <summary>
        /// Returns a count and also outputs a name through a BSTR out parameter in the same call.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(239)]
        public virtual extern int GetWorkplanWorkpieceCount([In()] int plan_id, [MarshalAs(UnmanagedType.BStr)] out string name);
        
        /// <summary>
        /// Outputs location x,y,z, an axis i,j,k and a reference direction a,b,c for the indexed
        /// workpiece placement in the plan.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(240)]
        public virtual extern int GetWorkplanWorkpieceNext([In()] int plan_id, [In()] int index, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        
        /// <summary>
        /// Maps a workpiece id to its rawpiece id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(241)]
        public virtual extern int GetRawpieceOfWorkpiece([In()] int wp_id);
        
        /// <summary>
        /// Takes an executable id and returns an int id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(242)]
        public virtual extern int GetFunctionIndexTable([In()] int exe_id);
        
        /// <summary>
        /// Its unit string comes from GetExecutableTimeUnit for the same exe_id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(243)]
        public virtual extern double GetExecutableBaseTime([In()] int exe_id);
        
        /// <summary>
        /// Returned in the same time unit as the base time.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(244)]
        public virtual extern double GetExecutableOptimizedTime([In()] int exe_id);
        
        /// <summary>
        /// Its unit string comes from GetExecutableDistanceUnit.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(245)]
        public virtual extern double GetExecutableDistance([In()] int exe_id);
        
        /// <summary>
        /// Returns the time unit for the base and optimized times.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(246)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExecutableTimeUnit([In()] int exe_id);
        
        /// <summary>
        /// Returns the distance unit for GetExecutableDistance.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(247)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExecutableDistanceUnit([In()] int exe_id);
        
        /// <summary>
        /// Bounds the index of NavigateExecutableToWorkplanNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(248)]
        public virtual extern int NavigateExecutableToWorkplanCount([In()] int ex_id);
        
        /// <summary>
        /// Each result is a workplan id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(249)]
        public virtual extern int NavigateExecutableToWorkplanNext([In()] int ex_id, [In()] int index);
        
        /// <summary>
        /// Outputs six doubles; GetOperationDrillingStrategyStart and End each split out three of
        /// them.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(250)]
        public virtual extern int GetOperationDrillingStrategy([In()] int ws_id, out double reduced_cut_at_start, out double reduced_feed_at_start, out double depth_of_start, out double reduced_cut_at_end, out double reduced_feed_at_end, out double depth_of_end);
        
        /// <summary>
        /// The outputs carry the same six names as the drilling-strategy doubles, but as ints. Read
        /// them to decide which of those doubles to use.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(251)]
        public virtual extern int GetOperationDrillingStrategyParameterStatus([In()] int ws_id, out int reduced_cut_at_start, out int reduced_feed_at_start, out int depth_of_start, out int reduced_cut_at_end, out int reduced_feed_at_end, out int depth_of_end);
        
        /// <summary>
        /// Takes no out parameters; only the int answer comes back.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(252)]
        public virtual extern int GetOperationMillingStrategyApproachPlungeToolaxis([In()] int ws_id);
        
        /// <summary>
        /// Outputs a single angle for the ramp approach.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(253)]
        public virtual extern int GetOperationMillingStrategyApproachPlungeRamp([In()] int ws_id, out double angle);
        
        /// <summary>
        /// Outputs angle and width for the zigzag approach.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(254)]
        public virtual extern int GetOperationMillingStrategyApproachPlungeZigzag([In()] int ws_id, out double angle, out double width);
        
        /// <summary>
        /// Outputs radius and angle, in that order, which is the reverse of the ramp and zigzag
        /// pattern.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(255)]
        public virtual extern int GetOperationMillingStrategyApproachPlungeHelix([In()] int ws_id, out double radius, out double angle);
        
        /// <summary>
        /// Outputs an angle and a travel length.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(256)]
        public virtual extern int GetOperationMillingStrategyApproachAirAngle([In()] int ws_id, out double angle, out double travel_length);
        
        /// <summary>
        /// Outputs a single radius.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(257)]
        public virtual extern int GetOperationMillingStrategyApproachAirTangent([In()] int ws_id, out double radius);
        
        /// <summary>
        /// The retract calls mirror the approach calls one for one, on DispIds 258 to 263.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(258)]
        public virtual extern int GetOperationMillingStrategyRetractPlungeToolaxis([In()] int ws_id);
        
        /// <summary>
        /// Mirrors the ramp approach.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(259)]
        public virtual extern int GetOperationMillingStrategyRetractPlungeRamp([In()] int ws_id, out double angle);
        
        /// <summary>
        /// Mirrors the zigzag approach.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(260)]
        public virtual extern int GetOperationMillingStrategyRetractPlungeZigzag([In()] int ws_id, out double angle, out double width);
        
        /// <summary>
        /// Mirrors the helix approach, with radius first.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(261)]
        public virtual extern int GetOperationMillingStrategyRetractPlungeHelix([In()] int ws_id, out double radius, out double angle);
        
        /// <summary>
        /// Mirrors the air-angle approach.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(262)]
        public virtual extern int GetOperationMillingStrategyRetractAirAngle([In()] int ws_id, out double angle, out double travel_length);
        
        /// <summary>
        /// Mirrors the tangent approach.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(263)]
        public virtual extern int GetOperationMillingStrategyRetractAirTangent([In()] int ws_id, out double radius);
        
        /// <summary>
        /// The Two5d strategy tests take only ws_id and return an int to compare with zero.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(264)]
        public virtual extern int GetOperationMillingStrategyTwo5dCenterMilling([In()] int ws_id);
        
        /// <summary>
        /// Same int convention as the other Two5d tests.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(265)]
        public virtual extern int GetOperationMillingStrategyTwo5dExplicitStrategy([In()] int ws_id);
        
        /// <summary>
        /// Same int convention as the other Two5d tests.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(266)]
        public virtual extern int GetOperationMillingStrategyTwo5dContourSpiral([In()] int ws_id);
        
        /// <summary>
        /// Same int convention as the other Two5d tests.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(267)]
        public virtual extern int GetOperationMillingStrategyTwo5dContourParallel([In()] int ws_id);
        
        /// <summary>
        /// Same int convention as the other Two5d tests.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(268)]
        public virtual extern int GetOperationMillingStrategyTwo5dContourBidirectional([In()] int ws_id);
        
        /// <summary>
        /// Same int convention as the other Two5d tests.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(269)]
        public virtual extern int GetOperationMillingStrategyTwo5dBidirectional([In()] int ws_id);
        
        /// <summary>
        /// Same int convention as the other Two5d tests.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(270)]
        public virtual extern int GetOperationMillingStrategyTwo5dBidirectionalContour([In()] int ws_id);
        
        /// <summary>
        /// Same int convention as the other Two5d tests.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(271)]
        public virtual extern int GetOperationMillingStrategyTwo5dUnidirectional([In()] int ws_id);
        
        /// <summary>
        /// The Two5d settings on DispIds 272 to 275 come back as strings rather than ints.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(272)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetOperationMillingStrategyTwo5dCutmode([In()] int ws_id);
        
        /// <summary>
        /// Returns a string per step.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(273)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetOperationMillingStrategyTwo5dRotationDirection([In()] int ws_id);
        
        /// <summary>
        /// Returns a string per step.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(274)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetOperationMillingStrategyTwo5dStepoverDirection([In()] int ws_id);
        
        /// <summary>
        /// Returns a string per step.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(275)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetOperationMillingStrategyTwo5dStrokeConnection([In()] int ws_id);
        
        /// <summary>
        /// Outputs the feed direction as fi, fj, fk.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(276)]
        public virtual extern int GetOperationMillingStrategyTwo5dFeedDirection([In()] int ws_id, out double fi, out double fj, out double fk);
        
        /// <summary>
        /// Outputs the start half of GetOperationDrillingStrategy's six values.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(277)]
        public virtual extern int GetOperationDrillingStrategyStart([In()] int ws_id, out double reduced_cut_at_start, out double reduced_feed_at_start, out double depth_of_start);
        
        /// <summary>
        /// Outputs the end half of the same six values.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(278)]
        public virtual extern int GetOperationDrillingStrategyEnd([In()] int ws_id, out double reduced_cut_at_end, out double reduced_feed_at_end, out double depth_of_end);
        
        /// <summary>
        /// Outputs the nine-value placement (location, axis, reference direction) for the step.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(279)]
        public virtual extern int GetWorkingstepToolpathOrientation([In()] int ws_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        
        /// <summary>
        /// Bounds the index of GetWorkpieceNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(280)]
        public virtual extern int GetWorkpieceCount();
        
        /// <summary>
        /// Each result is a workpiece id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(281)]
        public virtual extern int GetWorkpieceNext([In()] int index);
        
        /// <summary>
        /// Returns the workpiece type as a string.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(282)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWorkpieceType([In()] int wp_id);
        
        /// <summary>
        /// Bounds the index of GetFinalpieceNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(283)]
        public virtual extern int GetFinalpieceCount();
        
        /// <summary>
        /// Each result is an id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(284)]
        public virtual extern int GetFinalpieceNext([In()] int index);
        
        /// <summary>
        /// The four ...OfMain calls take no id and read from the main workplan, as GetMainWorkplan
        /// does.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(285)]
        public virtual extern int GetWorkpieceAsIsOfMain();
        
        /// <summary>
        /// Takes no id and returns a workpiece id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(286)]
        public virtual extern int GetWorkpieceToBeOfMain();
        
        /// <summary>
        /// Takes no id and returns a workpiece id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(287)]
        public virtual extern int GetWorkpieceFixtureOfMain();
        
        /// <summary>
        /// Takes no id and returns a workpiece id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(288)]
        public virtual extern int GetWorkpieceDeltaOfMain();
        
        /// <summary>
        /// The per-executable form of GetWorkpieceAsIsOfMain.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(289)]
        public virtual extern int GetExecutableWorkpieceAsIs([In()] int exe_id);
        
        /// <summary>
        /// The per-executable form of GetWorkpieceToBeOfMain.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(290)]
        public virtual extern int GetExecutableWorkpieceToBe([In()] int exe_id);
        
        /// <summary>
        /// The per-executable form of GetWorkpieceFixtureOfMain.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(291)]
        public virtual extern int GetExecutableWorkpieceFixture([In()] int exe_id);
        
        /// <summary>
        /// Returns a workpiece id per executable.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(292)]
        public virtual extern int GetExecutableWorkpieceRemoval([In()] int exe_id);
        
        /// <summary>
        /// Bounds the index of GetPathReferenceDirectionNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(293)]
        public virtual extern int GetPathReferenceDirectionCount([In()] int path_id);
        
        /// <summary>
        /// Each result is a curve id for the reference-direction point calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(294)]
        public virtual extern int GetPathReferenceDirectionNext([In()] int path_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetPathReferenceDirectionPolylinePointNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(295)]
        public virtual extern int GetPathReferenceDirectionPolylinePointCount([In()] int curve_id);
        
        /// <summary>
        /// Each point is an a, b, c direction, one COM call per point.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(296)]
        public virtual extern void GetPathReferenceDirectionPolylinePointNext([In()] int curve_id, [In()] int index, out double a, out double b, out double c);
        
        /// <summary>
        /// Bounds the index of GetWorkpieceSubAssemblyNext; the Immediate pair below is a separate
        /// enumeration.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(297)]
        public virtual extern int GetWorkpieceSubAssemblyCount([In()] int wp_id);
        
        /// <summary>
        /// Each result is a workpiece id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(298)]
        public virtual extern int GetWorkpieceSubAssemblyNext([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetWorkpieceImmediateSubAssemblyNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(299)]
        public virtual extern int GetWorkpieceImmediateSubAssemblyCount([In()] int wp_id);
        
        /// <summary>
        /// Each result is a workpiece id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(300)]
        public virtual extern int GetWorkpieceImmediateSubAssemblyNext([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// Returns a bare int per step. GetToolFluteNumber on DispId 0x208 (520) takes a tool id
        /// and adds a value_set flag.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(301)]
        public virtual extern int GetToolFluteCount([In()] int ws_id);
        
        /// <summary>
        /// Same int convention as the other Is... classifiers.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(302)]
        public virtual extern int IsWorkplanWithSetup([In()] int exe_id);
        
        /// <summary>
        /// Bounds the index of GetTechnologyWorkingstepNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(303)]
        public virtual extern int GetTechnologyWorkingstepCount([In()] int tech_id);
        
        /// <summary>
        /// Each result is a working-step id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(304)]
        public virtual extern int GetTechnologyWorkingstepNext([In()] int tech_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetWorkplanTechnologyNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(305)]
        public virtual extern int GetWorkplanTechnologyCount([In()] int wp_id);
        
        /// <summary>
        /// Each result is a technology id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(306)]
        public virtual extern int GetWorkplanTechnologyNext([In()] int wp_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetExecutableTechnologyNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(307)]
        public virtual extern int GetExecutableTechnologyCount([In()] int exe_id);
        
        /// <summary>
        /// Each result is a technology id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(308)]
        public virtual extern int GetExecutableTechnologyNext([In()] int exe_id, [In()] int index);
        
        /// <summary>
        /// Bounds the index of GetToolTechnologyNext.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(309)]
        public virtual extern int GetToolTechnologyCount([In()] int tl_id);
        
        /// <summary>
        /// Each result is a technology id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(310)]
        public virtual extern int GetToolTechnologyNext([In()] int tl_id, [In()] int index);
        
        /// <summary>
        /// Maps a feature id to its workpiece id.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(311)]
        public virtual extern int GetWorkpieceOfFeature([In()] int fea_id);
        
        /// <summary>
        /// Outputs several ids plus a double at once; what the int return means is not shown here.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(312)]
        public virtual extern int Opened238Strl(out int wp_id, out int ws_id, out int tp_id, out double d);
        
        /// <summary>
        /// Returns the file name of the design the cursor is on, so its answer changes after any
        /// cursor move.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(313)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string CursorDesignFileName();
        
        /// <summary>
        /// The Cursor calls move through a set of designs held by the component; check
        /// CursorHasLeft or CursorHasRight before moving, and keep index below CursorDesignCount
        /// for the ...At calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(314)]
        public virtual extern int CursorGoLeft();
        
        /// <summary>
        /// The move goes through the component's own cursor state, and later Cursor reads see the
        /// new position.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(315)]
        public virtual extern int CursorGoRight();
        
        /// <summary>
        /// Returns an int; test it against zero before calling CursorGoLeft.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(316)]
        public virtual extern int CursorHasLeft();
        
        /// <summary>
        /// Returns an int; test it against zero before calling CursorGoRight.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(317)]
        public virtual extern int CursorHasRight();
        
        /// <summary>
        /// Takes and returns nothing and acts on the design the cursor is on.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(318)]
        public virtual extern void CursorRefreshDesign();
        
        /// <summary>
        /// Bounds the index of CursorGoToDesignAt, CursorDesignNameAt and CursorDesignModifiedAt.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(319)]
        public virtual extern int CursorDesignCount();
        
        /// <summary>
        /// Moves the cursor by index instead of step by step.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(320)]
        public virtual extern int CursorGoToDesignAt([In()] int index);
        
        /// <summary>
        /// Reads a name by index without moving the cursor.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(321)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string CursorDesignNameAt([In()] int index);
        
        /// <summary>
        /// Returns an int flag for the indexed design; compare it with zero.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(322)]
        public virtual extern int CursorDesignModifiedAt([In()] int index);
        
        /// <summary>
        /// Despite the At suffix it takes no index and returns an int.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(323)]
        public virtual extern int CursorDesignAt();

        // Members the program calls that the imported declarations left out.
        [DispId(0x200), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetToolFunctionalLength([In] int tool_id, out int value_set);
        /// <summary>
        /// MethodCodeType.Runtime marks the body as supplied by the runtime, which for this
        /// ComImport class means COM dispatch. The DispIds here are hexadecimal: 0x200 is 512 and
        /// 0x201 is 513, far above the 1 to 323 range used above.
        /// </summary>
        [DispId(0x201), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetToolCuttingEdgeAngle([In] int tool_id, out int value_set);
        /// <summary>
        /// Uses DispId 0x202, which is 514, keyed by tool_id with a value_set flag.
        /// </summary>
        [DispId(0x202), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetToolFluteLength([In] int tool_id, out int value_set);
        /// <summary>
        /// DispId 0x203 is 515.
        /// </summary>
        [DispId(0x203), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetToolThreadPitch([In] int tool_id, out int value_set);
        /// <summary>
        /// DispId 0x204 is 516.
        /// </summary>
        [DispId(0x204), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetToolThreadSize([In] int tool_id, out int value_set);
        /// <summary>
        /// Returns a double despite the name; DispId 0x205 is 517.
        /// </summary>
        [DispId(0x205), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetToolThreadTaperCount([In] int tool_id, out int value_set);
        /// <summary>
        /// DispId 0x206 is 518. GetToolRecommendedFeedUnit on 0x20d returns its unit string.
        /// </summary>
        [DispId(0x206), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetToolRecommendedFeed([In] int tool_id, out int value_set);
        /// <summary>
        /// DispId 0x207 is 519. GetToolRecommendedSpeedUnit on 0x20e returns its unit string.
        /// </summary>
        [DispId(0x207), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetToolRecommendedSpeed([In] int tool_id, out int value_set);
        /// <summary>
        /// Returns an int with a value_set flag; DispId 0x208 is 520.
        /// </summary>
        [DispId(0x208), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetToolFluteNumber([In] int tool_id, out int value_set);
        /// <summary>
        /// Returns an int answer guarded by value_set; DispId 0x209 is 521.
        /// </summary>
        [DispId(0x209), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetToolCoolantThroughTool([In] int tool_id, out int value_set);
        /// <summary>
        /// A string result that still carries value_set; DispId 0x20a is 522.
        /// </summary>
        [DispId(0x20a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)] public virtual extern string GetToolHandOfCut([In] int tool_id, out int value_set);
        /// <summary>
        /// DispId 0x20b is 523.
        /// </summary>
        [DispId(0x20b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)] public virtual extern string GetToolMaterialStandard([In] int tool_id, out int value_set);
        /// <summary>
        /// DispId 0x20c is 524.
        /// </summary>
        [DispId(0x20c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)] public virtual extern string GetToolThreadFormType([In] int tool_id, out int value_set);
        /// <summary>
        /// The unit string for GetToolRecommendedFeed; DispId 0x20d is 525.
        /// </summary>
        [DispId(0x20d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)] public virtual extern string GetToolRecommendedFeedUnit([In] int tool_id, out int value_set);
        /// <summary>
        /// The unit string for GetToolRecommendedSpeed; DispId 0x20e is 526.
        /// </summary>
        [DispId(0x20e), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)] public virtual extern string GetToolRecommendedSpeedUnit([In] int tool_id, out int value_set);
        /// <summary>
        /// The only member in this group without value_set; DispId 0x20f is 527.
        /// </summary>
        [DispId(0x20f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)] public virtual extern string GetToolType([In] int tool_id);
        /// <summary>
        /// Takes a wp_id, unlike GetRawpieceBlock; DispId 0x210 is 528.
        /// </summary>
        [DispId(0x210), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceBlock([In] int wp_id, out double x, out double y, out double z, out double length, out double width, out double height);
        /// <summary>
        /// Takes a wp_id, unlike GetRawpieceCylinder; DispId 0x211 is 529.
        /// </summary>
        [DispId(0x211), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceCylinder([In] int wp_id, out double x, out double y, out double z, out double length, out double diameter);
        /// <summary>
        /// This overload has the extra wp_id and lives on DispId 0x212 (530), while the
        /// parameterless GetWorkpieceShape uses 184. Dropping the wp_id in a call silently switches
        /// to the other DispId.
        /// </summary>
        [DispId(0x212), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceShape([In] int wp_id, out double x, out double y, out double z, out double length, out double width, out double height);
        /// <summary>
        /// Keyed by wp_id, like the other machine-parameter getters, but adds a value_set flag.
        /// DispId 0x213 is 531.
        /// </summary>
        [DispId(0x213), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)] public virtual extern string GetMachineParametersMachineName([In] int wp_id, out int value_set);
    }
}
