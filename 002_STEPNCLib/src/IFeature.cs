/*
 * Declares the managed view of a COM interface whose 40 methods are all implemented by an external
 * COM server. No managed code runs for any of them: the runtime routes each call to the native
 * object, either through the interface's vtable or, for late-bound callers, through IDispatch by
 * the numbered DispId. Strings cross as BSTRs, and numbers cross as plain doubles and ints. The
 * members fall into groups: workpiece and unit calls, placement setters, path-building calls,
 * creators that take a ws_id and a name and return an int, and modifiers whose first argument is
 * an int such as feature_id, pocket_id or compound_id.
 */
namespace STEPNCLib {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The GUID is the interface identifier the runtime requests from the COM object when a managed
    /// reference is cast to this type, so it must match the interface the server exposes. FDual
    /// together with FDispatchable means the object answers both direct vtable calls and IDispatch
    /// calls. Early-bound calls on a ComImport interface bind by slot position, so members must
    /// stay in exactly this order. Inserting, removing or reordering a method shifts every later
    /// slot, and calls then reach the wrong native function without any compile error.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A7B84C38-88C0-4A26-8C04-810909DFA383")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IFeature {
        /// <summary>
        /// Both strings are marshalled as BSTRs that live only for the duration of the call.
        /// piece_name and force_p21 are optional, and the C# compiler copies their defaults into
        /// each call site. Editing a default here therefore changes only callers that are
        /// recompiled. Because this interface has no PreserveSig, a failing HRESULT from the server
        /// surfaces as a managed exception rather than a return value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OpenWorkpiece([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string piece_name = "", [System.Runtime.InteropServices.InAttribute()] int force_p21 = 0);
        
        /// <summary>
        /// Takes no arguments and returns nothing, so any effect it has lives inside the COM object
        /// and can only show up through later calls on that same object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Inches();
        
        /// <summary>
        /// Has the same empty signature as Inches; the two differ only in the DispId and vtable
        /// slot they reach, so swapping their order here would swap their behaviour.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Millimeters();
        
        /// <summary>
        /// All six doubles are required and are passed by value in the order i, j, k, a, b, c.
        /// Since they share one type, a call site that swaps two of them still compiles, and the
        /// server receives the swapped values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetDirection([System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);
        
        /// <summary>
        /// z defaults to 0, so SetLocation(10, 20) sends (10, 20, 0) to the server; a caller that
        /// needs a non-zero z must pass it explicitly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetLocation([System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z = 0);
        
        /// <summary>
        /// Takes two ints and returns nothing, so the caller gets no result saying whether the face
        /// was accepted; only a failing HRESULT, turned into an exception, reports a problem.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddFace([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int face_id);
        
        /// <summary>
        /// Same argument shape as AddFace at the next DispId; keeping the two adjacent matters only
        /// for slot order, not for meaning.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoveFace([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int face_id);
        
        /// <summary>
        /// As in SetLocation, z defaults to 0, so LineTo("a", 5, 5) sends z 0. The label is the
        /// only non-numeric input and is marshalled as a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void LineTo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z = 0);
        
        /// <summary>
        /// Unlike LineTo, every argument is required here, including z. x, y and z come before cx,
        /// cy, cz and radius, and ccw is an int, so callers pass a number rather than a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Arc([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw);
        
        /// <summary>
        /// Returns an int from the server. orthogonal_radius defaults to 0, so
        /// ClosedRectangularPocket(ws, "p", 5, 40, 20) sends depth 5, length 40, width 20 and
        /// orthogonal_radius 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ClosedRectangularPocket([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth, [System.Runtime.InteropServices.InAttribute()] double length, [System.Runtime.InteropServices.InAttribute()] double width, [System.Runtime.InteropServices.InAttribute()] double orthogonal_radius = 0);
        
        /// <summary>
        /// Shares the leading (ws_id, name, depth) arguments with the other creators from
        /// ClosedRectangularPocket to OpenGeneralOutsideProfile; only the trailing size arguments
        /// differ, here a single diameter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ClosedCircularPocket([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth, [System.Runtime.InteropServices.InAttribute()] double diameter);
        
        /// <summary>
        /// Takes only ws_id, name and depth, with no size arguments, and returns an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ClosedGeneralPocket([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth);
        
        /// <summary>
        /// Adds radius and sweep_angle after depth; neither is optional, and the values reach the
        /// server exactly as passed.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int OpenPartialCircularPocket([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] double sweep_angle);
        
        /// <summary>
        /// Same three-argument shape as ClosedGeneralPocket, differing only in its DispId and
        /// vtable slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int OpenGeneralPocket([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth);
        
        /// <summary>
        /// Same argument list as ClosedCircularPocket: ws_id, name, depth and diameter, returning
        /// an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int RoundHole([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth, [System.Runtime.InteropServices.InAttribute()] double diameter);
        
        /// <summary>
        /// Takes only an int named feature_id and returns an int. It and the three hole-bottom
        /// calls after it lead with feature_id rather than ws_id, and none of them takes a name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int HoleFlatBottom([System.Runtime.InteropServices.InAttribute()] int feature_id);
        
        /// <summary>
        /// tip_radius defaults to 0, so HoleConicalBottom(id, 118) sends tip_angle 118 and
        /// tip_radius 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int HoleConicalBottom([System.Runtime.InteropServices.InAttribute()] int feature_id, [System.Runtime.InteropServices.InAttribute()] double tip_angle, [System.Runtime.InteropServices.InAttribute()] double tip_radius = 0);
        
        /// <summary>
        /// Requires corner_radius, which has no default, and returns an int like the other
        /// hole-bottom calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int HoleFlatWithRadiusBotttom([System.Runtime.InteropServices.InAttribute()] int feature_id, [System.Runtime.InteropServices.InAttribute()] double corner_radius);
        
        /// <summary>
        /// Takes a single required radius after feature_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int HoleSphericalBottom([System.Runtime.InteropServices.InAttribute()] int feature_id, [System.Runtime.InteropServices.InAttribute()] double radius);
        
        /// <summary>
        /// Same (ws_id, name, depth, length, width) shape as PlanarFace and, without its optional
        /// radius, as ClosedRectangularPocket.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ClosedRectangularOutsideProfile([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth, [System.Runtime.InteropServices.InAttribute()] double length, [System.Runtime.InteropServices.InAttribute()] double width);
        
        /// <summary>
        /// Same argument list as ClosedCircularPocket, reaching a different native method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ClosedCircularOutsideProfile([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth, [System.Runtime.InteropServices.InAttribute()] double diameter);
        
        /// <summary>
        /// Mirrors OpenPartialCircularPocket's arguments, with radius and sweep_angle both
        /// required.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int PartialCircularOutsideProfile([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] double sweep_angle);
        
        /// <summary>
        /// Takes a single length after depth.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int LinearOutsideProfile([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth, [System.Runtime.InteropServices.InAttribute()] double length);
        
        /// <summary>
        /// Takes only ws_id, name and depth.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ClosedGeneralOutsideProfile([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth);
        
        /// <summary>
        /// Same shape as ClosedGeneralOutsideProfile; it is the last of the creators that lead with
        /// ws_id before the bottom calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int OpenGeneralOutsideProfile([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth);
        
        /// <summary>
        /// planar_radius defaults to 0, so PocketFlatBottom(id) sends planar_radius 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int PocketFlatBottom([System.Runtime.InteropServices.InAttribute()] int feature_id, [System.Runtime.InteropServices.InAttribute()] double planar_radius = 0);
        
        /// <summary>
        /// radius, x, y and z are all required here, unlike the defaulted z in SetLocation and
        /// LineTo.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int PocketRadiusedBottom([System.Runtime.InteropServices.InAttribute()] int feature_id, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z);
        
        /// <summary>
        /// Returns nothing. No check in this declaration orders lower and upper, so the server
        /// receives them exactly as given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void QualifyDepth([System.Runtime.InteropServices.InAttribute()] int pocket_id, [System.Runtime.InteropServices.InAttribute()] double lower, [System.Runtime.InteropServices.InAttribute()] double upper);
        
        /// <summary>
        /// Leads with feature_id and a name, and uses height where the creators above use depth.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int RectangularBoss([System.Runtime.InteropServices.InAttribute()] int feature_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double height, [System.Runtime.InteropServices.InAttribute()] double length, [System.Runtime.InteropServices.InAttribute()] double width);
        
        /// <summary>
        /// Same shape as RectangularBoss but with a single diameter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int CircularBoss([System.Runtime.InteropServices.InAttribute()] int feature_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double height, [System.Runtime.InteropServices.InAttribute()] double diameter);
        
        /// <summary>
        /// Takes feature_id, name and height only.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GeneralBoss([System.Runtime.InteropServices.InAttribute()] int feature_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double height);
        
        /// <summary>
        /// Argument shape matches ClosedRectangularOutsideProfile: ws_id, name, depth, length and
        /// width.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int PlanarFace([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double depth, [System.Runtime.InteropServices.InAttribute()] double length, [System.Runtime.InteropServices.InAttribute()] double width);
        
        /// <summary>
        /// Takes and returns nothing; any state it affects lives only inside the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Reset();
        
        /// <summary>
        /// The string has no InAttribute, but a by-value BSTR is marshalled in-only by default, so
        /// it behaves like the other string parameters.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OpenNewWorkpiece([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);
        
        /// <summary>
        /// Takes and returns nothing; this declaration says nothing about whether the object stays
        /// usable afterwards.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Shutdown();
        
        /// <summary>
        /// Takes only ws_id and name, with no dimensions, and returns an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int CompoundFeature([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string name);
        
        /// <summary>
        /// Takes two ints and returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CompoundAddFeature([System.Runtime.InteropServices.InAttribute()] int compound_id, [System.Runtime.InteropServices.InAttribute()] int feature_id);
        
        /// <summary>
        /// Same two-int shape as CompoundAddFeature, with ws_id in place of compound_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void WorkingstepAddFinalFeature([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int feature_id);
        
        /// <summary>
        /// Unlike OpenWorkpiece, piece_name is required here, and there is no force_p21 argument.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OpenSpecificWorkpiece([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string piece_name);
        
        /// <summary>
        /// Takes one BSTR and returns nothing; it is the last slot, so a method appended after it
        /// keeps every earlier slot intact.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ChangeWorkpiece([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string piece_name);
    }
}
