/*
 * Declares a .NET binding to a native COM interface identified by its GUID, so managed callers can
 * invoke its methods early-bound or through IDispatch. Strings cross the boundary as BSTRs, and
 * each method is tied to a fixed dispatch ID.
 */
namespace STEPNCLib
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The GUID, the dispatch IDs and the method order must match the native type library, or
    /// vtable and late-bound calls reach the wrong method.
    /// </summary>
    [ComImport, Guid("0A60607E-2382-44E4-B0E8-A845BA1AF1D7")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IStepncSystem
    {
        [DispId(1)]
        void ReportPrintf();
        [DispId(2)]
        void ReportMessagebox();
        [DispId(3)]
        void ReportConsole();
        [DispId(4)]
        void ReportHold();
        [DispId(5)]
        void ReportSystemMessages(int yn);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(6)]
        string GetMessageLog();
        [DispId(7)]
        void ClearMessageLog();
        [DispId(8)]
        void FormatFile([MarshalAs(UnmanagedType.BStr), In] string in_name, [MarshalAs(UnmanagedType.BStr), In] string out_name);
        [DispId(9)]
        void StripFile([MarshalAs(UnmanagedType.BStr), In] string in_name, [MarshalAs(UnmanagedType.BStr), In] string out_name);
        [DispId(10)]
        void ReportWinconsole();
        [DispId(11)]
        void ExitWait();
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(12)]
        string GetKeyOwner();
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(13)]
        string GetKeyCompany();
        /// <summary>
        /// Returns a raw int rather than bool, so callers must interpret the value themselves.
        /// </summary>
        [DispId(14)]
        int GetKeyPresent();
    }
}
