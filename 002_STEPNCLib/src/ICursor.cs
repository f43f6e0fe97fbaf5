/*
 * Declares a COM-imported dual interface, so calls made through it go to a native COM object
 * registered under the interface's GUID. The methods never run managed code; the interop marshaler
 * sends each call to that object. Because the interface is both dual and dispatchable, a caller
 * can bind early through vtable slots or late through IDispatch using the DispId numbers. The
 * member set falls into a few signature groups: methods that take a name string and return an int,
 * methods that take a coordinate triple and a limit and report a visit count through an out
 * parameter, Next methods with no arguments, and Get/Put pairs for numbers that often come with a
 * companion method returning a string.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace STEPNCLib
{
    /// <summary>
    /// The GUID is the interface ID the runtime asks for through QueryInterface, so it must match
    /// the one the COM server exposes. Early-bound calls use declaration order as vtable order. The
    /// DispIds run from 1 to 72 in the same order, written in a mix of decimal and hex. Inserting,
    /// removing or reordering members shifts later slots and sends calls to the wrong native
    /// method.
    /// </summary>
    [Guid("5E8849D0-0E3D-4B90-ABC6-CF602952A7D7")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ICursor
    {
        /// <summary>
        /// PreserveSig is not set, so each int or double result is the native [out, retval] value,
        /// and a failing HRESULT is thrown as an exception instead of being returned. This holds
        /// for every member of the interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        int FindXYZ([In] double x, [In] double y, [In] double z, [In] int limit, out int visits);
        /// <summary>
        /// The file name goes across as a BSTR. The marshaler converts it to and from a managed
        /// string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        int Open238([In, MarshalAs(UnmanagedType.BStr)] string file);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        int OpenInMemory([In, MarshalAs(UnmanagedType.BStr)] string file);
        /// <summary>
        /// PlacementsUse and PlacementsIgnore take no arguments and return nothing, so their only
        /// effect is on state held by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void PlacementsUse();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        void PlacementsIgnore();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        void Main();
        /// <summary>
        /// The name-based Find methods share one shape: a BSTR name in and an int out. They differ
        /// only in name and DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        int FindWorkplan([In, MarshalAs(UnmanagedType.BStr)] string name);
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int FindWorkingstep([In, MarshalAs(UnmanagedType.BStr)] string name);
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int FindToolpath([In, MarshalAs(UnmanagedType.BStr)] string name);
        /// <summary>
        /// FindTolerance returns no value and sits next to the coordinate searches, which take no
        /// tolerance argument of their own.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void FindTolerance([In] double value);
        /// <summary>
        /// This coordinate search and the two after it have the same parameters as FindXYZ. Each is
        /// a separate native entry, so every one needs its own slot and DispId.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int FindXYZInToolpath([In] double x, [In] double y, [In] double z, [In] int limit, out int visits);
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int FindXYZInWorkingstep([In] double x, [In] double y, [In] double z, [In] int limit, out int visits);
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int FindXYZInWorkplan([In] double x, [In] double y, [In] double z, [In] int limit, out int visits);
        /// <summary>
        /// These three getters return BSTRs that the marshaler turns into managed strings.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CurrentWorkplanName();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CurrentWorkingstepName();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CurrentToolpathName();
        /// <summary>
        /// The Next methods take no input, so whatever position they move from is kept inside the
        /// COM object between calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x11)]
        int NextPoint();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x12)]
        int NextPointInToolpath();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x13)]
        int NextPointInWorkingstep();
        [DispId(0x14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int NextPointInWorkplan();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x15)]
        int NextToolpath();
        [DispId(0x16)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int NextToolpathInWorkingstep();
        [DispId(0x17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int NextWorkingstep();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x18)]
        int NextWorkingstepInWorkplan();
        /// <summary>
        /// GetXYZ returns its three coordinates through out parameters, so the caller does not have
        /// to set them before the call.
        /// </summary>
        [DispId(0x19)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetXYZ(out double x, out double y, out double z);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1a)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetXYZUnit();
        /// <summary>
        /// Unlike GetXYZ, GetIJK declares its three doubles as ref marked In, so the caller must
        /// assign i, j and k before calling.
        /// </summary>
        [DispId(0x1b)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetIJK([In] ref double i, [In] ref double j, [In] ref double k);
        /// <summary>
        /// Each Is method returns an int rather than a bool. Callers compare the value themselves.
        /// </summary>
        [DispId(0x1c)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int IsArc();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1d)]
        int IsHelix();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        int IsLine();
        [DispId(0x1f)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int IsFullCircle();
        [DispId(0x20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int IsFullHelix();
        /// <summary>
        /// GetArc and GetHelix report the direction flag ccw as an int out parameter, next to the
        /// double geometry values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x21)]
        int GetArc(out double radius, out double cx, out double cy, out double cz, out int ccw);
        [DispId(0x22)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetHelix(out double depth, out double radius, out double cx, out double cy, out double cz, out int ccw);
        /// <summary>
        /// Several numeric getters here have a paired getter that returns a string. The two are
        /// separate calls, so each value is fetched on its own.
        /// </summary>
        [DispId(0x23)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        double GetFeed();
        /// <summary>
        /// getFeedUnit and getSpeedUnit start with a lowercase letter. Early binding goes by slot
        /// and DispId, so the casing only matters to callers that bind by name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x24)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getFeedUnit();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x25)]
        double GetSpeed();
        [DispId(0x26)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getSpeedUnit();
        /// <summary>
        /// The Put methods take a plain double or string and return an int. Like every member, a
        /// failure comes back as an HRESULT and is thrown as an exception.
        /// </summary>
        [DispId(0x27)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int PutFeed([In] double new_feed);
        [DispId(40)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int PutSpeed([In] double new_speed);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x29)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolNumber();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x2a)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolUsage();
        [DispId(0x2b)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        double GetToolLength();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x2c)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolLengthUnit();
        [DispId(0x2d)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        double GetToolDiameter();
        [DispId(0x2e)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolDiameterUnit();
        [DispId(0x2f)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        double GetToolRadius();
        [DispId(0x30)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetToolRadiusUnit();
        [DispId(0x31)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int PutToolUsage([In, MarshalAs(UnmanagedType.BStr)] string usage);
        [DispId(50)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int PutToolLength([In] double length);
        [DispId(0x33)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int PutToolDiameter([In] double diameter);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x34)]
        int PutToolRadius([In] double radius);
        /// <summary>
        /// SaveAsModules and SaveAsP21 each pass the target path as a BSTR.
        /// </summary>
        [DispId(0x35)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int SaveAsModules([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x36)]
        int SaveAsP21([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// The trace toggles are void and take no arguments, so any change they make stays inside
        /// the COM object.
        /// </summary>
        [DispId(0x37)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void TraceProcessingOn();
        [DispId(0x38)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void TraceProcessingOff();
        [DispId(0x39)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int IsRapid();
        [DispId(0x3a)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int PutSpeedInWorkingstep([In] double new_speed);
        [DispId(0x3b)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int PutFeedInWorkingstep([In] double new_feed);
        [DispId(60)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int PutSpeedInProject([In] double new_speed);
        [DispId(0x3d)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int PutFeedInProject([In] double new_feed);
        /// <summary>
        /// GetCrossSectionParameters returns a string and also fills seven doubles through out
        /// parameters.
        /// </summary>
        [DispId(0x3e)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCrossSectionParameters(out double RC_max, out double AC_max, out double X_offset, out double Y_offset, out double RD_max, out double RD_avg, out double RD_offset);
        /// <summary>
        /// PutCrossSectionParameters takes the same seven values in the same order that
        /// GetCrossSectionParameters returns them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x3f)]
        int PutCrossSectionParameters([In] double RC_max, [In] double AC_max, [In] double X_offset, [In] double Y_offset, [In] double RD_max, [In] double RD_avg, [In] double RD_offset);
        /// <summary>
        /// These two Put variants take no arguments at all, unlike the seven-value form above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x40)]
        int PutCrossSectionParametersAirMilling();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x41)]
        int PutCrossSectionParametersExceedsLimits();
        [DispId(0x42)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetFeedOverride(out double @override);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x43)]
        int PutFeedOverride([In] double @override);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x44)]
        int IsContact();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x45)]
        int IsCenter();
        /// <summary>
        /// These scoped Find methods come after the earlier name searches, at DispIds 70 to 72, so
        /// adding a member in the middle would renumber them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(70)]
        int FindToolpathInWorkingstep([In, MarshalAs(UnmanagedType.BStr)] string name);
        [DispId(0x47)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int FindToolpathInWorkplan([In, MarshalAs(UnmanagedType.BStr)] string name);
        /// <summary>
        /// This is the last slot, DispId 72. New members belong after it so that existing slots
        /// keep their positions.
        /// </summary>
        [DispId(0x48)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int FindWorkingstepInWorkplan([In, MarshalAs(UnmanagedType.BStr)] string name);
    }
}
