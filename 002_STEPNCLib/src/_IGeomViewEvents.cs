/*
 * Declares a COM dispatch interface, identified by its GUID and called through IDispatch, with
 * nine methods each keyed by a DispId. It also declares one managed delegate per method, each with
 * the same parameter list. The delegates are hidden from COM, so only managed code uses them.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace STEPNCLib
{
    /// <summary>
    /// Because the interface is IDispatch-only, calls are matched by the DispId numbers below
    /// rather than by method order, so changing a DispId breaks the match with the COM side.
    /// </summary>
    [ComImport]
    [Guid("0194A062-3F81-4BC1-84E2-5C986815B72C")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IGeomViewEvents
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PickShape(int eid, double x, double y, double z);

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PickFace(int eid, double x, double y, double z);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PickEdge(int eid, double x, double y, double z);

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ToolMoved();

        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RButtonDown(int x, int y, int keys);

        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RButtonUp(int x, int y, int keys);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void NotifyMessage([MarshalAs(UnmanagedType.BStr)] string msg);

        /// <summary>
        /// Takes seven arguments (two ints, two double parameters, then a 3D point), and the
        /// matching delegate repeats this exact order.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PickToolpath(int Workingstep, int toolpath, double ws_param, double tp_param, double x, double y, double z);

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Painted(int pending_animation);

    }

    /// <summary>
    /// Each delegate mirrors one interface method's parameters, including the BStr marshalling
    /// here.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IGeomViewEvents_NotifyMessageEventHandler([MarshalAs(UnmanagedType.BStr)] string msg);

    [ComVisible(false)]
    public delegate void _IGeomViewEvents_PaintedEventHandler(int pending_animation);

    [ComVisible(false)]
    public delegate void _IGeomViewEvents_PickEdgeEventHandler(int eid, double x, double y, double z);

    [ComVisible(false)]
    public delegate void _IGeomViewEvents_PickFaceEventHandler(int eid, double x, double y, double z);

    [ComVisible(false)]
    public delegate void _IGeomViewEvents_PickShapeEventHandler(int eid, double x, double y, double z);

    [ComVisible(false)]
    public delegate void _IGeomViewEvents_PickToolpathEventHandler(int Workingstep, int toolpath, double ws_param, double tp_param, double x, double y, double z);

    [ComVisible(false)]
    public delegate void _IGeomViewEvents_RButtonDownEventHandler(int x, int y, int keys);

    [ComVisible(false)]
    public delegate void _IGeomViewEvents_RButtonUpEventHandler(int x, int y, int keys);

    /// <summary>
    /// Takes no parameters, matching ToolMoved, which passes no data.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IGeomViewEvents_ToolMovedEventHandler();

}
