/*
 * Declares a COM dual interface so managed code can call a native object through the runtime's COM
 * interop, with no managed method bodies anywhere. Each member carries a DispId for IDispatch
 * callers. Strings cross as BSTRs, and out or ref arguments are copied back into the caller's
 * variables after the native call returns. A caller must already hold a COM object that answers to
 * this interface's GUID before calling any member. The members cover loading files, showing and
 * coloring instances by eid, simulator and tool-position queries, reading and setting the view,
 * machine modes, and per-axis values.
 */
namespace STEPNCLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport makes the runtime treat the native object as the implementation, so a cast to
    /// IGeomView succeeds only if that object answers QueryInterface for this GUID; otherwise the
    /// cast throws InvalidCastException. In a ComImport interface the declaration order fixes the
    /// vtable slots, so inserting or reordering members shifts every later slot for early-bound
    /// callers even though each DispId stays the same.
    /// </summary>
    [
        Guid("08551A91-5DB0-4D93-BC67-03B566D0959B"), 
        TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), 
        ComImport
    ]
    public interface IGeomView
    {
        /// <summary>
        /// InternalCall with the Runtime code type leaves the body to the runtime's COM stub. The
        /// filename is marshalled as a BSTR for the duration of the call.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadSTEPFile([In, MarshalAs(UnmanagedType.BStr)] string filename);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        void ZoomAll();
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ColorInstance([In] int eid, [In] int rgb);
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DisplayInstance([In] int eid, [In] int display);
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CenterToolPosition();
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DisplayToolpath([In] int eid);
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void HideToolpaths();
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetActiveWorkingStep([In] int eid);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(13)]
        int MoveToolFwd();
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int MoveToolRev();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(15)]
        double GetCurrentX();
        /// <summary>
        /// 0x10 is 16, so the sequence continues from GetCurrentX at 15. Hex and decimal forms are
        /// mixed throughout this interface, and only the numeric value matters; for example, 20
        /// below is 0x14.
        /// </summary>
        [DispId(0x10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double GetCurrentY();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x11)]
        double GetCurrentZ();
        [DispId(0x12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DisplayStatusVolume([In] double x, [In] double y, [In] double z, [In] double r, [In] int rgb);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x13)]
        void HideStatusVolumes();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(20)]
        void Reload();
        /// <summary>
        /// All eleven out values come back from a single call instead of separate getters. The @
        /// prefix is needed because override is a C# keyword.
        /// </summary>
        [DispId(0x15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetCurrentPos(out int ws, out double t, out double x, out double y, out double z, out double i, out double j, out double k, out double feed, out double @override, out double speed);
        [DispId(0x16)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double GetMaxT();
        [DispId(0x17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetT([In] double val);
        /// <summary>
        /// name is an out BSTR: the marshaller converts it to a managed string and frees the native
        /// copy, so the caller owns no native memory afterwards.
        /// </summary>
        [DispId(0x18)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetCurrentCrossSectionParams([Out, MarshalAs(UnmanagedType.BStr)] out string name, out double rcmax, out double axmax, out double x, out double y, out double rdmax, out double rdavg, out double rdoffset);
        [DispId(0x19)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Reset();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x1a)]
        void RunSimulator([In] int yn);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x1b)]
        int IsSimulatorRunning();
        [DispId(0x1c)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DisplayVoxel([In] int yn);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x1d)]
        int IsDisplayingVoxel();
        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetVoxel();
        [DispId(0x1f)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ClearSelection();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x20)]
        void LoadSTGL([In, MarshalAs(UnmanagedType.BStr)] string filename);
        [DispId(0x21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetToolMode([In] int mode);
        [DispId(0x22)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetToolMode();
        /// <summary>
        /// width and height go in by value, and the uint result is returned as-is without any
        /// conversion by the marshaller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x23)]
        uint GetCurrentCrossSection([In] int width, [In] int height);
        [DispId(0x24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetCurrentCrossSectionCalcParams([Out, MarshalAs(UnmanagedType.BStr)] out string name, out double admax, out double rdmax, out double xmaxofs, out double ymaxofs, out double csa, out double xcgofs, out double ycgofs);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x25)]
        void GetCurrentCrossSectionCalcOldParams([Out, MarshalAs(UnmanagedType.BStr)] out string name, out double acmax, out double rcmax, out double xmaxofs, out double ymaxofs, out double rdmax, out double rdavg, out double xrdavg);
        [DispId(0x26)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DisplayInstanceAsPoint([In] int eid, [In] double x, [In] double y, [In] double z, [In] int rgb);
        [DispId(0x27)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DisplayTransparent([In] int eid, [In] int display);
        /// <summary>
        /// Its ten out values come in the same order as SetView's ten ref parameters, so values
        /// read here can be handed back to SetView.
        /// </summary>
        [DispId(40)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetView(out double ctr_x, out double ctr_y, out double ctr_z, out double xax_i, out double xax_j, out double xax_k, out double yax_i, out double yax_j, out double yax_k, out double zoom);
        /// <summary>
        /// Hands the centre, the x and y axes and the zoom in to the view.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x29)]
        void SetView(ref double ctr_x, ref double ctr_y, ref double ctr_z, ref double xax_i, ref double xax_j, ref double xax_k, ref double yax_i, ref double yax_j, ref double yax_k, ref double zoom);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x2b)]
        int GetCurrentContactState();
        [DispId(0x2c)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetMachineMode([In, MarshalAs(UnmanagedType.BStr)] string mode);
        /// <summary>
        /// The return attribute makes the marshaller turn the returned BSTR into a managed string
        /// and free the native one; a null BSTR comes back as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x2d)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMachineMode();
        [DispId(0x2e)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetMachineModeCount();
        /// <summary>
        /// The int index is passed straight through, and the range it accepts is enforced by the
        /// native object, not here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x2f)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMachineModeItem([In] int idx);
        [DispId(0x30)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMachineModeDescription([In] int idx);
        /// <summary>
        /// Takes a BSTR in and returns a BSTR out; both conversions happen in the marshaller for
        /// each call.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x31)]
        string GetMachineDescription([In, MarshalAs(UnmanagedType.BStr)] string desc);
        [DispId(50)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetDisplayMode();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x33)]
        void SetDisplayMode([In] int mode);
        [DispId(0x34)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void HideAllProducts();
        [DispId(0x35)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadMachineModel([In, MarshalAs(UnmanagedType.BStr)] string filename);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x36)]
        void HideSelected();
        [DispId(0x37)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void TransparentSelected();
        [DispId(0x38)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowAll();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x39)]
        void DefaultTransparentAll();
        /// <summary>
        /// recursive is an int passed through unchanged, so callers must use whatever values the
        /// native side accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x3b)]
        void DefaultColor([In] int eid, [In] int recursive);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(60)]
        void DefaultTransparent([In] int eid, [In] int recursive);
        /// <summary>
        /// Takes two ids, a point as three doubles and an int color, all in by value.
        /// </summary>
        [DispId(0x3d)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DisplayProductPoint([In] int eid, [In] int productid, [In] double x, [In] double y, [In] double z, [In] int rgb);
        [DispId(0x3e)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ClearColor([In] int eid, [In] int recursive);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x3f)]
        void ClearDefaultColor([In] int eid, [In] int recursive);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x40)]
        void TestInterference();
        [DispId(0x41)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetInterferenceChecking([In] int yn);
        [DispId(0x42)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetInterferenceChecking();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x43)]
        void DisplayAnnotations([In] int eid, [In] int display);
        [DispId(0x44)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetCurrentToolpath();
        [DispId(0x45)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double GetCurrentToolpathParam();
        /// <summary>
        /// Four out values come back from one call, while SetWorkpieceOffset takes only the first
        /// three.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(70)]
        void GetWorkpieceOffset(out double x, out double y, out double z, out double size);
        [DispId(0x47)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetWorkpieceOffset([In] double x, [In] double y, [In] double z);
        [DispId(0x48)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DisplayAllAnnotations([In] int display);
        [DispId(0x49)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetActiveTechnology([In] int eid);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x4a)]
        int GetActiveTechnology();
        [DispId(0x4b)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int HasActiveAnimation();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x4c)]
        void ClearCrashed();
        /// <summary>
        /// tp and t go in by value; unlike SetT, this setter also names a toolpath.
        /// </summary>
        [DispId(0x4d)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetToolpathT([In] int tp, [In] double t);

        // Members the program calls that the imported declarations left out.
        [DispId(0x2)]
        double zoom { get; set; }
        /// <summary>
        /// A property maps to a get and a set accessor that share one DispId, here 3.
        /// </summary>
        [DispId(0x3)]
        int mouse_mode { get; set; }
        [DispId(0x2a)]
        int perspective { get; set; }
        /// <summary>
        /// These members carry no MethodImpl attribute, yet calls still reach the COM object
        /// because the interface is ComImport. The mix of lowercase and PascalCase names has no
        /// effect, since names are not sent to the native side.
        /// </summary>
        [DispId(0x200)]
        int getAxisCount();
        [DispId(0x201)]
        [return: MarshalAs(UnmanagedType.BStr)] string GetAxisName([In] int index);
        /// <summary>
        /// index selects the axis; an index the native object rejects arrives as a COMException
        /// from the failed HRESULT.
        /// </summary>
        [DispId(0x202)]
        double GetAxisValue([In] int index);
        /// <summary>
        /// Sends index and value by value; nothing is returned, so any effect must be read back
        /// through GetAxisValue.
        /// </summary>
        [DispId(0x203)]
        void SetAxisValue([In] int index, [In] double value);
        [DispId(0x204)]
        double getAxisMin([In] int index);
        [DispId(0x205)]
        double GetAxisMax([In] int index);
        /// <summary>
        /// The result is an int rather than a bool, so callers compare it themselves instead of
        /// getting a marshalled boolean.
        /// </summary>
        [DispId(0x206)]
        int isAxisLinear([In] int index);
        [DispId(0x207)]
        double getAxisLinearDisplacement();
        /// <summary>
        /// The parameters are ref rather than out, so C# requires every variable to be assigned
        /// before the call, and the marshaller sends the values in and copies them back.
        /// </summary>
        [DispId(0x208)]
        void GetCurrentPosSetup(ref double x, ref double y, ref double z, ref double i, ref double j, ref double k);
        [DispId(0x209)]
        void InvalidateToolpaths();
    }
}
