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

        /// <summary>
        /// None of these bodies does the viewing work of the library's GeomView control. Each call
        /// throws at once, so the stub keeps no view, simulator or voxel state, and it never sets
        /// an out value.
        /// </summary>
        public void DisplayStatusVolume(double x, double y, double z, double r, int rgb) { throw new NotSupportedException(); }
        public void HideStatusVolumes() { throw new NotSupportedException(); }
        public void RunSimulator(int yn) { throw new NotSupportedException(); }
        public int IsSimulatorRunning() { throw new NotSupportedException(); }
        public void DisplayVoxel(int yn) { throw new NotSupportedException(); }
        public int IsDisplayingVoxel() { throw new NotSupportedException(); }
        public void ResetVoxel() { throw new NotSupportedException(); }
        public void LoadSTGL(string filename) { throw new NotSupportedException(); }
        public int GetToolMode() { throw new NotSupportedException(); }
        public void GetCurrentCrossSectionCalcOldParams(out string name, out double acmax, out double rcmax, out double xmaxofs, out double ymaxofs, out double rdmax, out double rdavg, out double xrdavg) { throw new NotSupportedException(); }
        public void DisplayInstanceAsPoint(int eid, double x, double y, double z, int rgb) { throw new NotSupportedException(); }
        public void GetView(out double ctr_x, out double ctr_y, out double ctr_z, out double xax_i, out double xax_j, out double xax_k, out double yax_i, out double yax_j, out double yax_k, out double zoom) { throw new NotSupportedException(); }
        public int GetDisplayMode() { throw new NotSupportedException(); }
        public void LoadMachineModel(string filename) { throw new NotSupportedException(); }
        public void ClearColor(int eid, int recursive) { throw new NotSupportedException(); }
        public void ClearDefaultColor(int eid, int recursive) { throw new NotSupportedException(); }
        public void TestInterference() { throw new NotSupportedException(); }
        public void SetInterferenceChecking(int yn) { throw new NotSupportedException(); }
        public int GetInterferenceChecking() { throw new NotSupportedException(); }
        public void DisplayAnnotations(int eid, int display) { throw new NotSupportedException(); }
        public int GetActiveTechnology() { throw new NotSupportedException(); }
        public int HasActiveAnimation() { throw new NotSupportedException(); }
        public void ClearCrashed() { throw new NotSupportedException(); }
        public void SetToolpathT(int tp, double t) { throw new NotSupportedException(); }
        public int isAxisLinear(int index) { throw new NotSupportedException(); }
        public double getAxisLinearDisplacement() { throw new NotSupportedException(); }
    }
}
