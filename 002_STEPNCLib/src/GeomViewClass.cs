namespace STEPNCLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    /// <summary>
    ///    Wrapper Class for COM Class: geomview
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("CE72548F-6C10-4E47-A675-73280F1AF9AC")]
    [ComSourceInterfaces(typeof(_IGeomViewEvents))]
    [ClassInterface(ClassInterfaceType.None)]
    public class GeomViewClass : IGeomView, GeomView, _IGeomViewEvents_Event {
        /// <summary>
        ///    Wrapper Method for geomview.LoadSTEPFile()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void LoadSTEPFile([MarshalAs(UnmanagedType.BStr)]
[In]
string filename);
        
        /// <summary>
        ///    Wrapper Method for geomview.ZoomAll()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void ZoomAll();
        
        /// <summary>
        ///    Wrapper Method for geomview.ColorInstance()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ColorInstance([In]
int eid, [In]
int rgb);
        
        /// <summary>
        ///    Wrapper Method for geomview.DisplayInstance()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void DisplayInstance([In]
int eid, [In]
int display);
        
        /// <summary>
        ///    Wrapper Method for geomview.CenterToolPosition()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void CenterToolPosition();
        
        /// <summary>
        ///    Wrapper Method for geomview.DisplayToolpath()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void DisplayToolpath([In]
int eid);
        
        /// <summary>
        ///    Wrapper Method for geomview.HideToolpaths()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void HideToolpaths();
        
        /// <summary>
        ///    Wrapper Method for geomview.SetActiveWorkingStep()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void SetActiveWorkingStep([In]
int eid);
        
        /// <summary>
        ///    Wrapper Method for geomview.MoveToolFwd()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern int MoveToolFwd();
        
        /// <summary>
        ///    Wrapper Method for geomview.MoveToolRev()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern int MoveToolRev();
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentX()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern double GetCurrentX();
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentY()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern double GetCurrentY();
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentZ()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern double GetCurrentZ();
        
        /// <summary>
        ///    Wrapper Method for geomview.DisplayStatusVolume()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern void DisplayStatusVolume([In]
double x, [In]
double y, [In]
double z, [In]
double r, [In]
int rgb);
        
        /// <summary>
        ///    Wrapper Method for geomview.HideStatusVolumes()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern void HideStatusVolumes();
        
        /// <summary>
        ///    Wrapper Method for geomview.Reload()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern void Reload();
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentPos()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        public virtual extern void GetCurrentPos(
                    out int ws, 
                    out double t, 
                    out double x, 
                    out double y, 
                    out double z, 
                    out double i, 
                    out double j, 
                    out double k, 
                    out double feed, 
                    out double @override, 
                    out double speed);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetMaxT()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        public virtual extern double GetMaxT();
        
        /// <summary>
        ///    Wrapper Method for geomview.SetT()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        public virtual extern void SetT([In]
double val);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentCrossSectionParams()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        public virtual extern void GetCurrentCrossSectionParams(
                    [MarshalAs(UnmanagedType.BStr)]
out string name, 
                    out double rcmax, 
                    out double axmax, 
                    out double x, 
                    out double y, 
                    out double rdmax, 
                    out double rdavg, 
                    out double rdoffset);
        
        /// <summary>
        ///    Wrapper Method for geomview.Reset()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        public virtual extern void Reset();
        
        /// <summary>
        ///    Wrapper Method for geomview.RunSimulator()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(26)]
        public virtual extern void RunSimulator([In]
int yn);
        
        /// <summary>
        ///    Wrapper Method for geomview.IsSimulatorRunning()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(27)]
        public virtual extern int IsSimulatorRunning();
        
        /// <summary>
        ///    Wrapper Method for geomview.DisplayVoxel()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        public virtual extern void DisplayVoxel([In]
int yn);
        
        /// <summary>
        ///    Wrapper Method for geomview.IsDisplayingVoxel()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(29)]
        public virtual extern int IsDisplayingVoxel();
        
        /// <summary>
        ///    Wrapper Method for geomview.ResetVoxel()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        public virtual extern void ResetVoxel();
        
        /// <summary>
        ///    Wrapper Method for geomview.ClearSelection()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(31)]
        public virtual extern void ClearSelection();
        
        /// <summary>
        ///    Wrapper Method for geomview.LoadSTGL()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        public virtual extern void LoadSTGL([MarshalAs(UnmanagedType.BStr)]
[In]
string filename);
        
        /// <summary>
        ///    Wrapper Method for geomview.SetToolMode()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(33)]
        public virtual extern void SetToolMode([In]
int mode);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetToolMode()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(34)]
        public virtual extern int GetToolMode();
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentCrossSection()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(35)]
        public virtual extern uint GetCurrentCrossSection([In]
int width, [In]
int height);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentCrossSectionCalcParams()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(36)]
        public virtual extern void GetCurrentCrossSectionCalcParams(
                    [MarshalAs(UnmanagedType.BStr)]
out string name, 
                    out double admax, 
                    out double rdmax, 
                    out double xmaxofs, 
                    out double ymaxofs, 
                    out double csa, 
                    out double xcgofs, 
                    out double ycgofs);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentCrossSectionCalcOldParams()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(37)]
        public virtual extern void GetCurrentCrossSectionCalcOldParams(
                    [MarshalAs(UnmanagedType.BStr)]
out string name, 
                    out double acmax, 
                    out double rcmax, 
                    out double xmaxofs, 
                    out double ymaxofs, 
                    out double rdmax, 
                    out double rdavg, 
                    out double xrdavg);
        
        /// <summary>
        ///    Wrapper Method for geomview.DisplayInstanceAsPoint()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        public virtual extern void DisplayInstanceAsPoint([In]
int eid, [In]
double x, [In]
double y, [In]
double z, [In]
int rgb);
        
        /// <summary>
        ///    Wrapper Method for geomview.DisplayTransparent()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(39)]
        public virtual extern void DisplayTransparent([In]
int eid, [In]
int display);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetView()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(40)]
        public virtual extern void GetView(
                    out double ctr_x, 
                    out double ctr_y, 
                    out double ctr_z, 
                    out double xax_i, 
                    out double xax_j, 
                    out double xax_k, 
                    out double yax_i, 
                    out double yax_j, 
                    out double yax_k, 
                    out double zoom);
        
        /// <summary>
        ///    Wrapper Method for geomview.SetView()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(41)]
        public virtual extern void SetView(
                    ref double ctr_x, 
                    ref double ctr_y, 
                    ref double ctr_z, 
                    ref double xax_i, 
                    ref double xax_j, 
                    ref double xax_k, 
                    ref double yax_i, 
                    ref double yax_j, 
                    ref double yax_k, 
                    ref double zoom);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentContactState()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(43)]
        public virtual extern int GetCurrentContactState();
        
        /// <summary>
        ///    Wrapper Method for geomview.SetMachineMode()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(44)]
        public virtual extern void SetMachineMode([MarshalAs(UnmanagedType.BStr)]
[In]
string mode);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetMachineMode()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(45)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMachineMode();
        
        /// <summary>
        ///    Wrapper Method for geomview.GetMachineModeCount()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(46)]
        public virtual extern int GetMachineModeCount();
        
        /// <summary>
        ///    Wrapper Method for geomview.GetMachineModeItem()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(47)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMachineModeItem([In]
int idx);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetMachineModeDescription()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(48)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMachineModeDescription([In]
int idx);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetMachineDescription()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(49)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMachineDescription([MarshalAs(UnmanagedType.BStr)]
[In]
string desc);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetDisplayMode()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(50)]
        public virtual extern int GetDisplayMode();
        
        /// <summary>
        ///    Wrapper Method for geomview.SetDisplayMode()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(51)]
        public virtual extern void SetDisplayMode([In]
int mode);
        
        /// <summary>
        ///    Wrapper Method for geomview.HideAllProducts()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(52)]
        public virtual extern void HideAllProducts();
        
        /// <summary>
        ///    Wrapper Method for geomview.LoadMachineModel()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        public virtual extern void LoadMachineModel([MarshalAs(UnmanagedType.BStr)]
[In]
string filename);
        
        /// <summary>
        ///    Wrapper Method for geomview.HideSelected()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(54)]
        public virtual extern void HideSelected();
        
        /// <summary>
        ///    Wrapper Method for geomview.TransparentSelected()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(55)]
        public virtual extern void TransparentSelected();
        
        /// <summary>
        ///    Wrapper Method for geomview.ShowAll()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(56)]
        public virtual extern void ShowAll();
        
        /// <summary>
        ///    Wrapper Method for geomview.DefaultTransparentAll()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(57)]
        public virtual extern void DefaultTransparentAll();
        
        /// <summary>
        ///    Wrapper Method for geomview.DefaultColor()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(59)]
        public virtual extern void DefaultColor([In]
int eid, [In]
int recursive);
        
        /// <summary>
        ///    Wrapper Method for geomview.DefaultTransparent()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(60)]
        public virtual extern void DefaultTransparent([In]
int eid, [In]
int recursive);
        
        /// <summary>
        ///    Wrapper Method for geomview.DisplayProductPoint()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(61)]
        public virtual extern void DisplayProductPoint([In]
int eid, [In]
int productid, [In]
double x, [In]
double y, [In]
double z, [In]
int rgb);
        
        /// <summary>
        ///    Wrapper Method for geomview.ClearColor()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(62)]
        public virtual extern void ClearColor([In]
int eid, [In]
int recursive);
        
        /// <summary>
        ///    Wrapper Method for geomview.ClearDefaultColor()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(63)]
        public virtual extern void ClearDefaultColor([In]
int eid, [In]
int recursive);
        
        /// <summary>
        ///    Wrapper Method for geomview.TestInterference()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(64)]
        public virtual extern void TestInterference();
        
        /// <summary>
        ///    Wrapper Method for geomview.SetInterferenceChecking()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(65)]
        public virtual extern void SetInterferenceChecking([In]
int yn);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetInterferenceChecking()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(66)]
        public virtual extern int GetInterferenceChecking();
        
        /// <summary>
        ///    Wrapper Method for geomview.DisplayAnnotations()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(67)]
        public virtual extern void DisplayAnnotations([In]
int eid, [In]
int display);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentToolpath()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(68)]
        public virtual extern int GetCurrentToolpath();
        
        /// <summary>
        ///    Wrapper Method for geomview.GetCurrentToolpathParam()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(69)]
        public virtual extern double GetCurrentToolpathParam();
        
        /// <summary>
        ///    Wrapper Method for geomview.GetWorkpieceOffset()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(70)]
        public virtual extern void GetWorkpieceOffset(
                    out double x, 
                    out double y, 
                    out double z, 
                    out double size);
        
        /// <summary>
        ///    Wrapper Method for geomview.SetWorkpieceOffset()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(71)]
        public virtual extern void SetWorkpieceOffset([In]
double x, [In]
double y, [In]
double z);
        
        /// <summary>
        ///    Wrapper Method for geomview.DisplayAllAnnotations()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(72)]
        public virtual extern void DisplayAllAnnotations([In]
int display);
        
        /// <summary>
        ///    Wrapper Method for geomview.SetActiveTechnology()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(73)]
        public virtual extern void SetActiveTechnology([In]
int eid);
        
        /// <summary>
        ///    Wrapper Method for geomview.GetActiveTechnology()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(74)]
        public virtual extern int GetActiveTechnology();
        
        /// <summary>
        ///    Wrapper Method for geomview.HasActiveAnimation()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(75)]
        public virtual extern int HasActiveAnimation();
        
        /// <summary>
        ///    Wrapper Method for geomview.ClearCrashed()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(76)]
        public virtual extern void ClearCrashed();
        
        /// <summary>
        ///    Wrapper Method for geomview.SetToolpathT()
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(77)]
        public virtual extern void SetToolpathT([In]
int tp, [In]
double t);

        // Members the program calls that the imported declarations left out.
        [DispId(0x2)]
        public virtual extern double zoom { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x3)]
        public virtual extern int mouse_mode { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x2a)]
        public virtual extern int perspective { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x200), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int getAxisCount();
        [DispId(0x201), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)] public virtual extern string GetAxisName([In] int index);
        [DispId(0x202), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetAxisValue([In] int index);
        [DispId(0x203), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetAxisValue([In] int index, [In] double value);
        [DispId(0x204), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double getAxisMin([In] int index);
        [DispId(0x205), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetAxisMax([In] int index);
        [DispId(0x206), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int isAxisLinear([In] int index);
        [DispId(0x207), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double getAxisLinearDisplacement();
        [DispId(0x208), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GetCurrentPosSetup(ref double x, ref double y, ref double z, ref double i, ref double j, ref double k);
        [DispId(0x209), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void InvalidateToolpaths();
    }
}
