// Stand-in for the machining library's COM class AptStepMakerClass, which this machine cannot create
// (no COM on Mono). Compiled into 002 on non-Windows builds; the coclass interface STEPNCLib.AptStepMaker
// creates it there. Members that no line of the program calls throw NotSupportedException.
using System;

namespace STEPNCLib.StandIn
{
    public partial class AptStepMakerClass : STEPNCLib.AptStepMaker
    {
        /// <summary>
        /// Each member throws NotSupportedException before doing anything, unlike the library's
        /// class, which carries out the call. No project is built or changed here, no file is read,
        /// opened or written, and the out parameters of GetCurrentLocation and GetCurrentNormals
        /// are never set.
        /// </summary>
        public void SecondProject(string filename, int tool_mode) { throw new NotSupportedException(); }
        public void PartNo(string partname) { throw new NotSupportedException(); }
        public void SetDirection(double i, double j, double k, double a, double b, double c) { throw new NotSupportedException(); }
        public void SetLocation(double x, double y, double z) { throw new NotSupportedException(); }
        public void ClearancePlane(double z_coordinate) { throw new NotSupportedException(); }
        public void NestWorkplan(string plan_name) { throw new NotSupportedException(); }
        public void Workingstep(string label) { throw new NotSupportedException(); }
        public void EndWorkplan() { throw new NotSupportedException(); }
        public void SpindleSpeed(double speed) { throw new NotSupportedException(); }
        public void Feedrate(double speed) { throw new NotSupportedException(); }
        public void Rapid() { throw new NotSupportedException(); }
        public void CoolantOn() { throw new NotSupportedException(); }
        public void CoolantOff() { throw new NotSupportedException(); }
        public void MultaxOn() { throw new NotSupportedException(); }
        public void MultaxOff() { throw new NotSupportedException(); }
        public void ContactOn() { throw new NotSupportedException(); }
        public void CenterOn() { throw new NotSupportedException(); }
        public void Left() { throw new NotSupportedException(); }
        public void Right() { throw new NotSupportedException(); }
        public void DefineTool(double tool_diameter, double tool_radius, double horizontal_distance, double vertical_distance, double unused, double angle, double height) { throw new NotSupportedException(); }
        public int IsToolDefined(int tool_number) { throw new NotSupportedException(); }
        public void LoadTool(int tool_number) { throw new NotSupportedException(); }
        public void SELCTLTool(int selctl_number) { throw new NotSupportedException(); }
        public void GoToXYZ(string label, double x, double y, double z) { throw new NotSupportedException(); }
        public void GoToXYZ_IJK(string label, double x, double y, double z, double i, double j, double k) { throw new NotSupportedException(); }
        public void GoToXYZ_ABC(string label, double x, double y, double z, double a, double b, double c) { throw new NotSupportedException(); }
        public void GoToXYZ_IJK_ABC(string label, double x, double y, double z, double i, double j, double k, double a, double b, double c) { throw new NotSupportedException(); }
        public void ArcXYPlane(string label, double new_x, double new_y, double new_z, double cx, double cy, double cz, double radius, int ccw) { throw new NotSupportedException(); }
        public void ArcABC(string label, double new_x, double new_y, double new_z, double cx, double cy, double cz, double radius, int ccw, double a, double b, double c) { throw new NotSupportedException(); }
        public void Connector() { throw new NotSupportedException(); }
        public void CutterDiameterCompensationAssignment(double value) { throw new NotSupportedException(); }
        public void PPrint(string label, string message) { throw new NotSupportedException(); }
        public void SetMaximumDeviation(double value) { throw new NotSupportedException(); }
        public void NewProjectWithCCandWP(string project_name, int conformance_class, string top_workplan_name) { throw new NotSupportedException(); }
        public int GetCurrentWorkingstep() { throw new NotSupportedException(); }
        public int GetCurrentWorkplan() { throw new NotSupportedException(); }
        public int GetCurrentToolpath() { throw new NotSupportedException(); }
        public int GetCurrentTech() { throw new NotSupportedException(); }
        public int GetCurrentFunction() { throw new NotSupportedException(); }
        public void GoHome(string label) { throw new NotSupportedException(); }
        public void Stop(string label) { throw new NotSupportedException(); }
        public void DefineTool2(double tool_diameter, double tool_radius, double horizontal_distance, double vertical_distance, double unused, double angle, double height, string identifier) { throw new NotSupportedException(); }
        public void CoolantMist() { throw new NotSupportedException(); }
        public void Shutdown() { throw new NotSupportedException(); }
        public void RetractPlane(double z_value) { throw new NotSupportedException(); }
        public int GetCurrentWorkpiece() { throw new NotSupportedException(); }
        public int GetCurrentRawpiece() { throw new NotSupportedException(); }
        public int GetCurrentFixture() { throw new NotSupportedException(); }
        public void ToolGeometry(string file_name, string tool_identifier) { throw new NotSupportedException(); }
        public int GetToolShapeID(string nme) { throw new NotSupportedException(); }
        public string GetToolGeometryTag(int pd_id) { throw new NotSupportedException(); }
        public void ExportAsSiemens(string file_name) { throw new NotSupportedException(); }
        public void ExportAsFanuc(string file_name) { throw new NotSupportedException(); }
        public void FirstPathStartAxis(double i, double j, double k) { throw new NotSupportedException(); }
        public void MoveAllPartGeometry(double x, double y, double z) { throw new NotSupportedException(); }
        public void WorkpieceAndRawpiece(string file_name) { throw new NotSupportedException(); }
        public void Open224(string file_name) { throw new NotSupportedException(); }
        public object GetWorkpiecePlacementM2(int wp_id) { throw new NotSupportedException(); }
        public void PutWorkpiecePlacementM2(int wp_id, object pvar) { throw new NotSupportedException(); }
        public double GetCurrentFeed() { throw new NotSupportedException(); }
        public double GetCurrentSpeed() { throw new NotSupportedException(); }
        public void GetCurrentLocation(out double x, out double y, out double z, out double i, out double j, out double k) { throw new NotSupportedException(); }
        public void ExportAll(string file_name) { throw new NotSupportedException(); }
        public void Clean() { throw new NotSupportedException(); }
        public int GetWorkpieceProbeCount() { throw new NotSupportedException(); }
        public void ExportAsOkuma(string file_name) { throw new NotSupportedException(); }
        public void ExportAsMDSI(string file_name) { throw new NotSupportedException(); }
        public void SetModeMill() { throw new NotSupportedException(); }
        public void SetModeTurn() { throw new NotSupportedException(); }
        public void FeedrateUnit(string unit) { throw new NotSupportedException(); }
        public void SpindleSpeedUnit(string unit) { throw new NotSupportedException(); }
        public void FeedrateCSS(double value, double max) { throw new NotSupportedException(); }
        public void OptionalStop(string label) { throw new NotSupportedException(); }
        public void ExportAsHaas(string file_name) { throw new NotSupportedException(); }
        public void RunConfiguration(string file_name) { throw new NotSupportedException(); }
        public int GetCurrentTool() { throw new NotSupportedException(); }
        public void SetCNCexportProgramId(string id) { throw new NotSupportedException(); }
        public void SetToolAutoNumberOn() { throw new NotSupportedException(); }
        public void SetToolAutoNumberOff() { throw new NotSupportedException(); }
        public int ConvertWorkplanToSelective(int wp_id, string sname) { throw new NotSupportedException(); }
        public void ExportAsESAB(string file_name) { throw new NotSupportedException(); }
        public void ExportAsDmisManual(string file_name) { throw new NotSupportedException(); }
        public void ExportAsDmisCNC(string file_name) { throw new NotSupportedException(); }
        public void ExportAsHeidenhainAC(string file_name) { throw new NotSupportedException(); }
        public void ExportAsHeidenhainBC(string file_name) { throw new NotSupportedException(); }
        public void SecondProjectTransform(double x, double y, double z, double i, double j, double k, double a, double b, double c) { throw new NotSupportedException(); }
        public void ExtendedNcFunction(string label, string description) { throw new NotSupportedException(); }
        public void SetDefineArcUsingViaOn() { throw new NotSupportedException(); }
        public void SetDefineArcUsingViaOff() { throw new NotSupportedException(); }
        public void SetDebuggingNamesOn() { throw new NotSupportedException(); }
        public void SetDebuggingNamesOff() { throw new NotSupportedException(); }
        public int WorkpieceSecondPlacement(int wp_id, string name, double x, double y, double z, double i, double j, double k, double a, double b, double c) { throw new NotSupportedException(); }
        public void RawpieceOfWorkpiece(int rp_id, int wp_id) { throw new NotSupportedException(); }
        public int GetCurrentLastExecutable() { throw new NotSupportedException(); }
        public void IndexTable(string label, int index_value) { throw new NotSupportedException(); }
        public int IndexTableAfter(string label, int index_value, int index, int plan_id) { throw new NotSupportedException(); }
        public void WorkingstepReuse(int ws_id) { throw new NotSupportedException(); }
        public void WorkingstepReuseAfter(int ws_id, int index, int plan_id) { throw new NotSupportedException(); }
        public void ExecutableReuse(int exe_id) { throw new NotSupportedException(); }
        public void ExecutableReuseAfter(int exe_id, int index, int plan_id) { throw new NotSupportedException(); }
        public void WorkplanSetupReuse(int old_plan_id) { throw new NotSupportedException(); }
        public void DeleteToolGeometry(string tool_identifier) { throw new NotSupportedException(); }
        public void DeleteFixture() { throw new NotSupportedException(); }
        public void DeleteRawpiece() { throw new NotSupportedException(); }
        public void ExportAsAPT(string file_name) { throw new NotSupportedException(); }
        public string SetNameGet(int ent_id) { throw new NotSupportedException(); }
        public string SetNameType(int ent_id) { throw new NotSupportedException(); }
        public int GetExecutableWorkpieceAsIs(int ex_id) { throw new NotSupportedException(); }
        public int GetExecutableWorkpieceToBe(int ex_id) { throw new NotSupportedException(); }
        public int GetExecutableWorkpieceRemoval(int ex_id) { throw new NotSupportedException(); }
        public int GetExecutableWorkpieceTool(int ws_id) { throw new NotSupportedException(); }
        public void CamModeOn() { throw new NotSupportedException(); }
        public void CamModeOff() { throw new NotSupportedException(); }
        public string GetToolNumber(int ws_or_tl_id) { throw new NotSupportedException(); }
        public string GetToolIdentifier(string tool_number) { throw new NotSupportedException(); }
        public void WorkingstepToolpathOrientation(double x, double y, double z, double i, double j, double k, double a, double b, double c) { throw new NotSupportedException(); }
        public void WorkingstepToolpathOrientationReuse(int reuse_ws_id, int in_ws_id) { throw new NotSupportedException(); }
        public void WorkingstepOperationReuse(int ws_id) { throw new NotSupportedException(); }
        public void WorkingstepOperationReuseAfter(int ws_id, int index, int plan_id) { throw new NotSupportedException(); }
        public void WorkingstepToolpathOrientationSet(int ws_id, double x, double y, double z, double i, double j, double k, double a, double b, double c) { throw new NotSupportedException(); }
        public int GetExecutableWorkpieceFixture(int ex_id) { throw new NotSupportedException(); }
        public void ExecutableWorkpieceReuseAsIs(int ws_id, int wp_id) { throw new NotSupportedException(); }
        public void ExecutableWorkpieceReuseToBe(int ws_id, int wp_id) { throw new NotSupportedException(); }
        public void ExecutableWorkpieceReuseRemoval(int ws_id, int wp_id) { throw new NotSupportedException(); }
        public void ExecutableWorkpieceReuseFixture(int ws_id, int wp_id) { throw new NotSupportedException(); }
        public void SaveFastAsModules(string file_name) { throw new NotSupportedException(); }
        public void SaveFastAsP21(string file_name) { throw new NotSupportedException(); }
        public void ArcYZPlane(string label, double new_x, double new_y, double new_z, double cx, double cy, double cz, double radius, int ccw) { throw new NotSupportedException(); }
        public void ArcZXPlane(string label, double new_x, double new_y, double new_z, double cx, double cy, double cz, double radius, int ccw) { throw new NotSupportedException(); }
        public void ArcGeneralPlane(string label, double new_x, double new_y, double new_z, double cx, double cy, double cz, double ci, double cj, double ck, double ca, double cb, double cc, double radius, int ccw) { throw new NotSupportedException(); }
        public void CircleXYPlane(string label, double cx, double cy, double cz, double radius, int ccw) { throw new NotSupportedException(); }
        public void CircleYZPlane(string label, double cx, double cy, double cz, double radius, int ccw) { throw new NotSupportedException(); }
        public void CircleZXPlane(string label, double cx, double cy, double cz, double radius, int ccw) { throw new NotSupportedException(); }
        public void CircleGeneralPlane(string label, double cx, double cy, double cz, double ci, double cj, double ck, double ca, double cb, double cc, double radius, int ccw) { throw new NotSupportedException(); }
        public void EmptyOperation() { throw new NotSupportedException(); }
        public void ExternalOperation(string file_name) { throw new NotSupportedException(); }
        public void GoToXYZ_IJK_REF_ABC(string label, double x, double y, double z, double i, double j, double k, double a, double b, double c) { throw new NotSupportedException(); }
        public void ArcRefABC(string label, double x, double y, double z, double cx, double cy, double cz, double radius, int ccw, double a, double b, double c) { throw new NotSupportedException(); }
        public void GetCurrentNormals(out double sa, out double sb, out double sc, out double rda, out double rdb, out double rdc) { throw new NotSupportedException(); }
        public void LoadToolWithLength(int tool_number, double length) { throw new NotSupportedException(); }
        public int OpenCheckSTRL(string strl) { throw new NotSupportedException(); }
        public void OpenSTEP(string file_name) { throw new NotSupportedException(); }
    }
}
