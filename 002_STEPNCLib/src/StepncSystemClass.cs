/*
 * Exposes a COM coclass to .NET. Creating a StepncSystemClass activates the COM object registered
 * under the GuidAttribute value, and each extern method forwards through the runtime to that
 * object with no managed body. Strings cross the boundary as BSTRs, both as inbound parameters and
 * as return values. The class holds no managed fields, so the methods share no state on the .NET
 * side.
 */
namespace STEPNCLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport with ClassInterfaceType.None means the runtime generates no class interface, so
    /// calls dispatch through IStepncSystem and StepncSystem; TypeLibType flag 2 marks the coclass
    /// as creatable.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("80FB1651-ACFC-4712-BE59-1E7EA6ECD057")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class StepncSystemClass : IStepncSystem, StepncSystem {
        
        /// <summary>
        /// InternalCall marks every extern here as implemented by the runtime's COM interop layer,
        /// so no managed body may be added; the DispId values must match the type library for
        /// late-bound callers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void ReportPrintf();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void ReportMessagebox();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void ReportConsole();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void ReportHold();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ReportSystemMessages(int yn);
        
        /// <summary>
        /// The marshaller converts the returned BSTR into a managed string and frees the native
        /// buffer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMessageLog();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void ClearMessageLog();
        
        /// <summary>
        /// Both paths go in as BSTRs, and In marks them as input only, so nothing is marshalled
        /// back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void FormatFile(
                    [In, MarshalAs(UnmanagedType.BStr)] 
            string in_name, 
                    [In, MarshalAs(UnmanagedType.BStr)] 
            string out_name);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void StripFile(
                    [In, MarshalAs(UnmanagedType.BStr)] 
            string in_name, 
                    [In, MarshalAs(UnmanagedType.BStr)] 
            string out_name);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void ReportWinconsole();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void ExitWait();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetKeyOwner();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetKeyCompany();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern int GetKeyPresent();
    }
}
