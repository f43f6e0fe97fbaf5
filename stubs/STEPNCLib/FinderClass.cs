// Stand-in for the machining library's COM class FinderClass, which this machine cannot create
// (no COM on Mono). Compiled into 002 on non-Windows builds; the coclass interface STEPNCLib.Finder
// creates it there. Members that no line of the program calls throw NotSupportedException.
using System;

namespace STEPNCLib.StandIn
{
    public partial class FinderClass : STEPNCLib.Finder
    {
        /// <summary>
        /// Each member of this part of the class throws NotSupportedException in this stub, where
        /// the library's Finder returns a result or carries out the call, so a call that reaches
        /// any of them fails at run time instead of giving data.
        /// </summary>
        public string GetWorkplanName(int wp_id) { throw new NotSupportedException(); }
        public int GetWorkingstep(int wp_id, int index) { throw new NotSupportedException(); }
        public string GetWorkingstepName(int wp_id, int index) { throw new NotSupportedException(); }
        public int GetPathCurveCount(int path_id) { throw new NotSupportedException(); }
        public int GetPathCurveNext(int path_id, int index, out int is_arc) { throw new NotSupportedException(); }
        public int GetPathPolylinePointCount(int curve_id) { throw new NotSupportedException(); }
        public void GetPathPolylinePointNext(int curve_id, int index, out double x, out double y, out double z) { throw new NotSupportedException(); }
        public void GetPathArc(int curve_id, out double x, out double y, out double z, out double cx, out double cy, out double cz, out double radius, out int ccw) { throw new NotSupportedException(); }
        public int GetFeatureHoleBottomThrough(int feature_id, out int bottom_id) { throw new NotSupportedException(); }
        public int GetFeatureHoleBottomFlat(int feature_id, out int bottom_id) { throw new NotSupportedException(); }
        public int GetFeatureBossRectangular(int feature_id, int index, out int profile_id, out double height, out double length, out double width, out double x, out double y, out double z) { throw new NotSupportedException(); }
        public int GetFeatureBossCircular(int feature_id, int index, out int profile_id, out double height, out double diameter, out double x, out double y, out double z) { throw new NotSupportedException(); }
        public int GetFeatureBossGeneral(int feature_id, int index, out int profile_id, out double height, out double x, out double y, out double z) { throw new NotSupportedException(); }
        public double GetToolAngle(int ws_id, out int value_set) { throw new NotSupportedException(); }
        public void OpenNewProject(string file_name) { throw new NotSupportedException(); }
        public double GetProcessRetractPlane(int ws_id) { throw new NotSupportedException(); }
        public double GetProcessClearancePlane(int ws_id) { throw new NotSupportedException(); }
        public string GetWorkingstepName2(int ws_id) { throw new NotSupportedException(); }
        public int GetToolUsingNumber(string id) { throw new NotSupportedException(); }
        public int GetToolUsingIdentifier(string identifier) { throw new NotSupportedException(); }
        public string GetProcessCoolant(int ws_id) { throw new NotSupportedException(); }
        public string GetRawpieceUnits() { throw new NotSupportedException(); }
        public int GetFeatureProfileSegmentCount(int profile_id) { throw new NotSupportedException(); }
        public int GetFeatureProfileSegmentNext(int profile_id, int index, out int is_arc) { throw new NotSupportedException(); }
        public void Shutdown() { throw new NotSupportedException(); }
        public int GetCompoundFeatureCount(int compound_id) { throw new NotSupportedException(); }
        public int GetCompoundFeatureNext(int compound_id, int index) { throw new NotSupportedException(); }
        public void GetPathCurveStartPoint(int curve_id, out double x, out double y, out double z) { throw new NotSupportedException(); }
        public int GetFeatureBossCount(int ws_id) { throw new NotSupportedException(); }
        public int IsRough(int ws_id) { throw new NotSupportedException(); }
        public int IsFinish(int ws_id) { throw new NotSupportedException(); }
        public int GetFeatureProfile(int ws_id) { throw new NotSupportedException(); }
        public double GetFeatureProfileZcoordinate(int profile_id) { throw new NotSupportedException(); }
        public int GetFeatureProfileAtStart(int ws_id) { throw new NotSupportedException(); }
        public int GetFeatureAllCount() { throw new NotSupportedException(); }
        public int GetFeatureAllNext(int index) { throw new NotSupportedException(); }
        public void Open224(string file_name) { throw new NotSupportedException(); }
        public int GetPathDirection(int fe_id, out double i, out double j, out double k) { throw new NotSupportedException(); }
        public string GetMaterialByIndex(int index) { throw new NotSupportedException(); }
        public int GetMaterialCount() { throw new NotSupportedException(); }
        public int GetPathAxisNext(int path_id, int index) { throw new NotSupportedException(); }
        public int GetPathAxisCount(int path_id) { throw new NotSupportedException(); }
        public int GetFeatureRoundedEnd(int feature_id, out int profile_id, out double depth, out double radius, out double sweep_angle, out double x, out double y, out double z) { throw new NotSupportedException(); }
        public int GetFeatureChamfer(int feature_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c) { throw new NotSupportedException(); }
        public int GetFaceEdgeCount(int face_id) { throw new NotSupportedException(); }
        public void GetFaceEdgeNextPoint(int face_id, int index, out double x1, out double y1, out double z1, out double x2, out double y2, out double z2) { throw new NotSupportedException(); }
        public void SaveAsModules(string file_name) { throw new NotSupportedException(); }
        public void SaveAsP21(string file_name) { throw new NotSupportedException(); }
        public int GetFeatureProfileAtEnd(int ws_id) { throw new NotSupportedException(); }
        public int GetFeatureEdgeRound(int feature_id, out double radius, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c) { throw new NotSupportedException(); }
        public int GetCylindricalFaceEdgePoints(int face_id, double radius, out double x1, out double y1, out double z1, out double x2, out double y2, out double z2, out double x3, out double y3, out double z3, out double x4, out double y4, out double z4) { throw new NotSupportedException(); }
        public int GetPathPolylinePointNextID(int curve_id, int index) { throw new NotSupportedException(); }
        public int GetPathTechnologyID(int path_id) { throw new NotSupportedException(); }
        public object GetDesign() { throw new NotSupportedException(); }
        public int GetFeatureHoleCountersunk(int feature_id, out int constant_hole_id, out int taper_hole_id) { throw new NotSupportedException(); }
        public int GetFeatureHoleCounterbore(int feature_id, out int small_hole_id, out int large_hole_id) { throw new NotSupportedException(); }
        public int GetRawpieceCylinderAsBlock(out double x, out double y, out double z, out double length, out double width, out double height) { throw new NotSupportedException(); }
        public int GetTechnologyByValue(double feed, double speed) { throw new NotSupportedException(); }
        public string GetSurfacePropertyForWorkpiece() { throw new NotSupportedException(); }
        public string GetSurfacePropertyForWorkingstep(int ws_id) { throw new NotSupportedException(); }
        public double GetPathDepth(int path_id) { throw new NotSupportedException(); }
        public double GetPathOvercut(int path_id) { throw new NotSupportedException(); }
        public void APIUnitsMM() { throw new NotSupportedException(); }
        public void APIUnitsInch() { throw new NotSupportedException(); }
        public void APIUnitsNative() { throw new NotSupportedException(); }
        public string GetPathTrajectoryType(int path_id) { throw new NotSupportedException(); }
        public void APIUnitsFeed(string units) { throw new NotSupportedException(); }
        public void APIUnitsSpeed(string units) { throw new NotSupportedException(); }
        public int ContainsMilling() { throw new NotSupportedException(); }
        public int ContainsTurning() { throw new NotSupportedException(); }
        public int GetToolNumberAsNumber(int ws_id) { throw new NotSupportedException(); }
        public void SetUseStixExportTransformOn() { throw new NotSupportedException(); }
        public void SetUseStixExportTransformOff() { throw new NotSupportedException(); }
        public int GetStixExportTransformAvailable() { throw new NotSupportedException(); }
        public void GetPathArcAxis(int curve_id, out double x, out double y, out double z, out double i, out double j, out double k) { throw new NotSupportedException(); }
        public string GetFeatureBossType(int feature_id, int index) { throw new NotSupportedException(); }
        public int GetWorkplanExecutableCount(int wp_id) { throw new NotSupportedException(); }
        public int GetSelectiveExecutableCount(int sl_id) { throw new NotSupportedException(); }
        public int GetWorkplanExecutableNext(int wp_id, int index) { throw new NotSupportedException(); }
        public int GetSelectiveExecutableNext(int sl_id, int index) { throw new NotSupportedException(); }
        public int GetPathRapid(int path_id) { throw new NotSupportedException(); }
        public string GetPathCurveType(int path_id) { throw new NotSupportedException(); }
        public int GetWorkingstepTechnologyMain(int ws_id) { throw new NotSupportedException(); }
        public int IsProbingWorkingstep(int exe_id) { throw new NotSupportedException(); }
        public int GetPathAreaCurveCount(int path_id) { throw new NotSupportedException(); }
        public int GetPathAreaCurveNext(int path_id, int index) { throw new NotSupportedException(); }
        public int GetPathAreaPolylinePointCount(int curve_id) { throw new NotSupportedException(); }
        public string GetPathAreaPolylinePointNext(int curve_id, int index, out double RC_max, out double AC_max, out double X_offset, out double Y_offset, out double RD_max, out double RD_avg, out double RD_offset) { throw new NotSupportedException(); }
        public int GetPathSpeedOverrideCurveCount(int path_id) { throw new NotSupportedException(); }
        public int GetPathSpeedOverrideCurveNext(int path_id, int index) { throw new NotSupportedException(); }
        public int GetPathSpeedOverridePolylinePointCount(int curve_id) { throw new NotSupportedException(); }
        public double GetPathSpeedOverridePolylinePointNext(int curve_id, int index) { throw new NotSupportedException(); }
        public int GetPathAxisPolylinePointCount(int curve_id) { throw new NotSupportedException(); }
        public void GetPathAxisPolylinePointNext(int curve_id, int index, out double i, out double j, out double k) { throw new NotSupportedException(); }
        public int GetWorkplanWorkpieceCount(int plan_id, out string name) { throw new NotSupportedException(); }
        public int GetWorkplanWorkpieceNext(int plan_id, int index, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c) { throw new NotSupportedException(); }
        public int GetRawpieceOfWorkpiece(int wp_id) { throw new NotSupportedException(); }
        public int GetFunctionIndexTable(int exe_id) { throw new NotSupportedException(); }
        public int NavigateExecutableToWorkplanCount(int ex_id) { throw new NotSupportedException(); }
        public int NavigateExecutableToWorkplanNext(int ex_id, int index) { throw new NotSupportedException(); }
        public int GetOperationDrillingStrategy(int ws_id, out double reduced_cut_at_start, out double reduced_feed_at_start, out double depth_of_start, out double reduced_cut_at_end, out double reduced_feed_at_end, out double depth_of_end) { throw new NotSupportedException(); }
        public int GetOperationDrillingStrategyParameterStatus(int ws_id, out int reduced_cut_at_start, out int reduced_feed_at_start, out int depth_of_start, out int reduced_cut_at_end, out int reduced_feed_at_end, out int depth_of_end) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyApproachPlungeToolaxis(int ws_id) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyApproachPlungeRamp(int ws_id, out double angle) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyApproachPlungeZigzag(int ws_id, out double angle, out double width) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyApproachPlungeHelix(int ws_id, out double radius, out double angle) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyApproachAirAngle(int ws_id, out double angle, out double travel_length) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyApproachAirTangent(int ws_id, out double radius) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyRetractPlungeToolaxis(int ws_id) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyRetractPlungeRamp(int ws_id, out double angle) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyRetractPlungeZigzag(int ws_id, out double angle, out double width) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyRetractPlungeHelix(int ws_id, out double radius, out double angle) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyRetractAirAngle(int ws_id, out double angle, out double travel_length) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyRetractAirTangent(int ws_id, out double radius) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyTwo5dCenterMilling(int ws_id) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyTwo5dExplicitStrategy(int ws_id) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyTwo5dContourSpiral(int ws_id) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyTwo5dContourParallel(int ws_id) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyTwo5dContourBidirectional(int ws_id) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyTwo5dBidirectional(int ws_id) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyTwo5dBidirectionalContour(int ws_id) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyTwo5dUnidirectional(int ws_id) { throw new NotSupportedException(); }
        public string GetOperationMillingStrategyTwo5dCutmode(int ws_id) { throw new NotSupportedException(); }
        public string GetOperationMillingStrategyTwo5dRotationDirection(int ws_id) { throw new NotSupportedException(); }
        public string GetOperationMillingStrategyTwo5dStepoverDirection(int ws_id) { throw new NotSupportedException(); }
        public string GetOperationMillingStrategyTwo5dStrokeConnection(int ws_id) { throw new NotSupportedException(); }
        public int GetOperationMillingStrategyTwo5dFeedDirection(int ws_id, out double fi, out double fj, out double fk) { throw new NotSupportedException(); }
        public int GetOperationDrillingStrategyStart(int ws_id, out double reduced_cut_at_start, out double reduced_feed_at_start, out double depth_of_start) { throw new NotSupportedException(); }
        public int GetOperationDrillingStrategyEnd(int ws_id, out double reduced_cut_at_end, out double reduced_feed_at_end, out double depth_of_end) { throw new NotSupportedException(); }
        public int GetWorkingstepToolpathOrientation(int ws_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c) { throw new NotSupportedException(); }
        public int GetFinalpieceCount() { throw new NotSupportedException(); }
        public int GetFinalpieceNext(int index) { throw new NotSupportedException(); }
        public int GetWorkpieceDeltaOfMain() { throw new NotSupportedException(); }
        public int GetPathReferenceDirectionCount(int path_id) { throw new NotSupportedException(); }
        public int GetPathReferenceDirectionNext(int path_id, int index) { throw new NotSupportedException(); }
        public int GetPathReferenceDirectionPolylinePointCount(int curve_id) { throw new NotSupportedException(); }
        public void GetPathReferenceDirectionPolylinePointNext(int curve_id, int index, out double a, out double b, out double c) { throw new NotSupportedException(); }
        public int GetWorkpieceSubAssemblyCount(int wp_id) { throw new NotSupportedException(); }
        public int GetWorkpieceSubAssemblyNext(int wp_id, int index) { throw new NotSupportedException(); }
        public int GetWorkpieceImmediateSubAssemblyCount(int wp_id) { throw new NotSupportedException(); }
        public int GetWorkpieceImmediateSubAssemblyNext(int wp_id, int index) { throw new NotSupportedException(); }
        public int GetToolFluteCount(int ws_id) { throw new NotSupportedException(); }
        public int GetExecutableTechnologyCount(int exe_id) { throw new NotSupportedException(); }
        public int GetExecutableTechnologyNext(int exe_id, int index) { throw new NotSupportedException(); }
        public int GetWorkpieceOfFeature(int fea_id) { throw new NotSupportedException(); }
    }
}
