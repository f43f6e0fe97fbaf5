/*
 * Declares a managed wrapper for a native COM class. Every member is an extern with no managed
 * body, so each call is forwarded by the runtime to the COM object created from the CLSID in the
 * Guid attribute. The methods open or switch workpiece files, set units, location and direction,
 * trace paths with labelled lines and arcs, and create or refine features. Creation methods take
 * an int ws_id and a name and return an int, while refining methods take an int feature_id. The
 * class has no managed fields, so anything that persists between calls is held by the native
 * object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace STEPNCLib {
    /// <summary>
    /// Because of ComImport and the Guid, `new FeatureClass()` asks COM to create the object
    /// registered under that CLSID. FCanCreate marks it creatable. ClassInterfaceType.None means no
    /// class interface is generated, so callers reach the members through IFeature and Feature.
    /// </summary>
    [ComImport]
    [Guid("F6A21217-9B0B-4176-B655-AE2303CC441D")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class FeatureClass : IFeature, Feature {
        
        /// <summary>
        /// InternalCall with extern makes the runtime send the call to the COM object. DispId 1 is
        /// the identifier that late-bound callers use, so renumbering any DispId breaks them. The
        /// defaults for piece_name and force_p21 are compiled into each call site, so the native
        /// side always receives a value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public extern virtual void OpenWorkpiece([In, MarshalAs(UnmanagedType.BStr)] string file_name, [In, MarshalAs(UnmanagedType.BStr)] string piece_name = "", [In] int force_p21 = 0);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public extern virtual void Inches();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public extern virtual void Millimeters();
        
        /// <summary>
        /// All six doubles are required, and none has a default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public extern virtual void SetDirection([In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        
        /// <summary>
        /// Only z has a default, so SetLocation(2, 3) sends x = 2, y = 3, z = 0 to the native
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public extern virtual void SetLocation([In] double x, [In] double y, [In] double z = 0);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public extern virtual void AddFace([In] int ws_id, [In] int face_id);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public extern virtual void RemoveFace([In] int ws_id, [In] int face_id);
        
        /// <summary>
        /// The label is marshalled as a BSTR; a null C# string arrives as a null BSTR rather than
        /// an empty one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public extern virtual void LineTo([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double x, [In] double y, [In] double z = 0);
        
        /// <summary>
        /// ccw is an int, not a bool, so callers pass a number; its meaning is decided on the
        /// native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public extern virtual void Arc([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double x, [In] double y, [In] double z, [In] double cx, [In] double cy, [In] double cz, [In] double radius, [In] int ccw);
        
        /// <summary>
        /// orthogonal_radius defaults to 0 at each call site, so callers that omit it send 0.
        /// Changing that default needs callers to be recompiled before they pick it up.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public extern virtual int ClosedRectangularPocket([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth, [In] double length, [In] double width, [In] double orthogonal_radius = 0);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public extern virtual int ClosedCircularPocket([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth, [In] double diameter);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        public extern virtual int ClosedGeneralPocket([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth);
        
        /// <summary>
        /// This one adds radius and sweep_angle after depth, in the same order as
        /// PartialCircularOutsideProfile further down.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public extern virtual int OpenPartialCircularPocket([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth, [In] double radius, [In] double sweep_angle);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public extern virtual int OpenGeneralPocket([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public extern virtual int RoundHole([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth, [In] double diameter);
        
        /// <summary>
        /// From here through HoleSphericalBottom, each method takes a feature_id instead of a ws_id
        /// and name, and returns an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        public extern virtual int HoleFlatBottom([In] int feature_id);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        public extern virtual int HoleConicalBottom([In] int feature_id, [In] double tip_angle, [In] double tip_radius = 0);
        
        /// <summary>
        /// Late-bound callers bind to this name exactly as spelled, with three t's, together with
        /// DispId 18.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public extern virtual int HoleFlatWithRadiusBotttom([In] int feature_id, [In] double corner_radius);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        public extern virtual int HoleSphericalBottom([In] int feature_id, [In] double radius);
        
        /// <summary>
        /// This has the same parameter shape as ClosedRectangularPocket, but with no optional
        /// radius.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        public extern virtual int ClosedRectangularOutsideProfile([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth, [In] double length, [In] double width);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        public extern virtual int ClosedCircularOutsideProfile([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth, [In] double diameter);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        public extern virtual int PartialCircularOutsideProfile([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth, [In] double radius, [In] double sweep_angle);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        public extern virtual int LinearOutsideProfile([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth, [In] double length);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        public extern virtual int ClosedGeneralOutsideProfile([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        public extern virtual int OpenGeneralOutsideProfile([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth);
        
        /// <summary>
        /// planar_radius defaults to 0, so PocketFlatBottom(id) sends 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(26)]
        public extern virtual int PocketFlatBottom([In] int feature_id, [In] double planar_radius = 0);
        
        /// <summary>
        /// radius comes first, and then the three coordinates x, y and z, none of which has a
        /// default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(27)]
        public extern virtual int PocketRadiusedBottom([In] int feature_id, [In] double radius, [In] double x, [In] double y, [In] double z);
        
        /// <summary>
        /// Unlike most methods taking an id, this returns nothing, and lower and upper are passed
        /// through unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        public extern virtual void QualifyDepth([In] int pocket_id, [In] double lower, [In] double upper);
        
        /// <summary>
        /// The bosses take a feature_id as their first argument, not the ws_id used by the pocket
        /// and profile methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(29)]
        public extern virtual int RectangularBoss([In] int feature_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double height, [In] double length, [In] double width);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        public extern virtual int CircularBoss([In] int feature_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double height, [In] double diameter);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(31)]
        public extern virtual int GeneralBoss([In] int feature_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double height);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        public extern virtual int PlanarFace([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double depth, [In] double length, [In] double width);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(33)]
        public extern virtual void Reset();
        
        /// <summary>
        /// file_name has no [In], but a by-value string is marshalled in only by default, so it
        /// behaves like the other string parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(34)]
        public extern virtual void OpenNewWorkpiece([MarshalAs(UnmanagedType.BStr)] string file_name);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(35)]
        public extern virtual void Shutdown();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(36)]
        public extern virtual int CompoundFeature([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string name);
        
        /// <summary>
        /// Both arguments are plain ints passed by value, and nothing comes back, so any failure
        /// can only surface as a COM exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(37)]
        public extern virtual void CompoundAddFeature([In] int compound_id, [In] int feature_id);
        
        /// <summary>
        /// This pairs a ws_id with a feature_id. It is one of the few methods that takes both kinds
        /// of id at once.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        public extern virtual void WorkingstepAddFinalFeature([In] int ws_id, [In] int feature_id);
        
        /// <summary>
        /// Here piece_name is required, while in OpenWorkpiece it is optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(39)]
        public extern virtual void OpenSpecificWorkpiece([In, MarshalAs(UnmanagedType.BStr)] string file_name, [In, MarshalAs(UnmanagedType.BStr)] string piece_name);
        
        /// <summary>
        /// Only a piece name is passed, so the file it applies to is whatever the native object has
        /// open.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(40)]
        public extern virtual void ChangeWorkpiece([In, MarshalAs(UnmanagedType.BStr)] string piece_name);
    }
}
