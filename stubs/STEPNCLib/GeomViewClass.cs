// Stand-in for the machining library's COM class GeomViewClass, which this machine cannot create
// (no COM on Mono). Compiled into 002 on non-Windows builds; the coclass interface STEPNCLib.GeomView
// creates it there. Members that no line of the program calls throw NotSupportedException.
using System;

namespace STEPNCLib.StandIn
{
    public partial class GeomViewClass : STEPNCLib.GeomView
    {
        /// <summary>The event sink connected by AxHost's ConnectionPointCookie; events are raised on it.</summary>
        public STEPNCLib._IGeomViewEvents Sink;

        public double zoom { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }
        public int mouse_mode { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }
        public int perspective { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }
        public void LoadSTEPFile(string filename) { throw new NotSupportedException(); }
        public void ZoomAll() { throw new NotSupportedException(); }
        public void ColorInstance(int eid, int rgb) { throw new NotSupportedException(); }
        public void DisplayInstance(int eid, int display) { throw new NotSupportedException(); }
        public void CenterToolPosition() { throw new NotSupportedException(); }
        public void DisplayToolpath(int eid) { throw new NotSupportedException(); }
        public void HideToolpaths() { throw new NotSupportedException(); }
        public void SetActiveWorkingStep(int eid) { throw new NotSupportedException(); }
        public int MoveToolFwd() { throw new NotSupportedException(); }
        public int MoveToolRev() { throw new NotSupportedException(); }
        public double GetCurrentX() { throw new NotSupportedException(); }
        public double GetCurrentY() { throw new NotSupportedException(); }
        public double GetCurrentZ() { throw new NotSupportedException(); }
        public void DisplayStatusVolume(double x, double y, double z, double r, int rgb) { throw new NotSupportedException(); }
        public void HideStatusVolumes() { throw new NotSupportedException(); }
        public void Reload() { throw new NotSupportedException(); }
        public void GetCurrentPos(out int ws, out double t, out double x, out double y, out double z, out double i, out double j, out double k, out double feed, out double @override, out double speed) { throw new NotSupportedException(); }
        public double GetMaxT() { throw new NotSupportedException(); }
        public void SetT(double val) { throw new NotSupportedException(); }
        public void GetCurrentCrossSectionParams(out string name, out double rcmax, out double axmax, out double x, out double y, out double rdmax, out double rdavg, out double rdoffset) { throw new NotSupportedException(); }
        public void Reset() { throw new NotSupportedException(); }
        public void RunSimulator(int yn) { throw new NotSupportedException(); }
        public int IsSimulatorRunning() { throw new NotSupportedException(); }
        public void DisplayVoxel(int yn) { throw new NotSupportedException(); }
        public int IsDisplayingVoxel() { throw new NotSupportedException(); }
        public void ResetVoxel() { throw new NotSupportedException(); }
        public void ClearSelection() { throw new NotSupportedException(); }
        public void LoadSTGL(string filename) { throw new NotSupportedException(); }
        public void SetToolMode(int mode) { throw new NotSupportedException(); }
        public int GetToolMode() { throw new NotSupportedException(); }
        public System.UInt32 GetCurrentCrossSection(int width, int height) { throw new NotSupportedException(); }
        public void GetCurrentCrossSectionCalcParams(out string name, out double admax, out double rdmax, out double xmaxofs, out double ymaxofs, out double csa, out double xcgofs, out double ycgofs) { throw new NotSupportedException(); }
        public void GetCurrentCrossSectionCalcOldParams(out string name, out double acmax, out double rcmax, out double xmaxofs, out double ymaxofs, out double rdmax, out double rdavg, out double xrdavg) { throw new NotSupportedException(); }
        public void DisplayInstanceAsPoint(int eid, double x, double y, double z, int rgb) { throw new NotSupportedException(); }
        public void DisplayTransparent(int eid, int display) { throw new NotSupportedException(); }
        public void GetView(out double ctr_x, out double ctr_y, out double ctr_z, out double xax_i, out double xax_j, out double xax_k, out double yax_i, out double yax_j, out double yax_k, out double zoom) { throw new NotSupportedException(); }
        public void SetView(out double ctr_x, out double ctr_y, out double ctr_z, out double xax_i, out double xax_j, out double xax_k, out double yax_i, out double yax_j, out double yax_k, out double zoom) { throw new NotSupportedException(); }
        public int GetCurrentContactState() { throw new NotSupportedException(); }
        public void SetMachineMode(string mode) { throw new NotSupportedException(); }
        public string GetMachineMode() { throw new NotSupportedException(); }
        public int GetMachineModeCount() { throw new NotSupportedException(); }
        public string GetMachineModeItem(int idx) { throw new NotSupportedException(); }
        public string GetMachineModeDescription(int idx) { throw new NotSupportedException(); }
        public string GetMachineDescription(string desc) { throw new NotSupportedException(); }
        public int GetDisplayMode() { throw new NotSupportedException(); }
        public void SetDisplayMode(int mode) { throw new NotSupportedException(); }
        public void HideAllProducts() { throw new NotSupportedException(); }
        public void LoadMachineModel(string filename) { throw new NotSupportedException(); }
        public void HideSelected() { throw new NotSupportedException(); }
        public void TransparentSelected() { throw new NotSupportedException(); }
        public void ShowAll() { throw new NotSupportedException(); }
        public void DefaultTransparentAll() { throw new NotSupportedException(); }
        public void DefaultColor(int eid, int recursive) { throw new NotSupportedException(); }
        public void DefaultTransparent(int eid, int recursive) { throw new NotSupportedException(); }
        public void DisplayProductPoint(int eid, int productid, double x, double y, double z, int rgb) { throw new NotSupportedException(); }
        public void ClearColor(int eid, int recursive) { throw new NotSupportedException(); }
        public void ClearDefaultColor(int eid, int recursive) { throw new NotSupportedException(); }
        public void TestInterference() { throw new NotSupportedException(); }
        public void SetInterferenceChecking(int yn) { throw new NotSupportedException(); }
        public int GetInterferenceChecking() { throw new NotSupportedException(); }
        public void DisplayAnnotations(int eid, int display) { throw new NotSupportedException(); }
        public int GetCurrentToolpath() { throw new NotSupportedException(); }
        public double GetCurrentToolpathParam() { throw new NotSupportedException(); }
        public void GetWorkpieceOffset(out double x, out double y, out double z, out double size) { throw new NotSupportedException(); }
        public void SetWorkpieceOffset(double x, double y, double z) { throw new NotSupportedException(); }
        public void DisplayAllAnnotations(int display) { throw new NotSupportedException(); }
        public void SetActiveTechnology(int eid) { throw new NotSupportedException(); }
        public int GetActiveTechnology() { throw new NotSupportedException(); }
        public int HasActiveAnimation() { throw new NotSupportedException(); }
        public void ClearCrashed() { throw new NotSupportedException(); }
        public void SetToolpathT(int tp, double t) { throw new NotSupportedException(); }
        public int getAxisCount() { throw new NotSupportedException(); }
        public string GetAxisName(int index) { throw new NotSupportedException(); }
        public double GetAxisValue(int index) { throw new NotSupportedException(); }
        public void SetAxisValue(int index, double value) { throw new NotSupportedException(); }
        public double getAxisMin(int index) { throw new NotSupportedException(); }
        public double GetAxisMax(int index) { throw new NotSupportedException(); }
        public int isAxisLinear(int index) { throw new NotSupportedException(); }
        public double getAxisLinearDisplacement() { throw new NotSupportedException(); }
        public void GetCurrentPosSetup(ref double x, ref double y, ref double z, ref double i, ref double j, ref double k) { throw new NotSupportedException(); }
        public void InvalidateToolpaths() { throw new NotSupportedException(); }
    }
}
