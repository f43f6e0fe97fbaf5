// Stand-in for the machining library's COM class ToleranceClass, which this machine cannot create
// (no COM on Mono). Compiled into 002 on non-Windows builds; the coclass interface STEPNCLib.Tolerance
// creates it there. Members that no line of the program calls throw NotSupportedException.
using System;

namespace STEPNCLib.StandIn
{
    public partial class ToleranceClass : STEPNCLib.Tolerance
    {
        /// <summary>
        /// Each member here throws NotSupportedException at once, so none does its work, unlike the
        /// library's COM class, which answers these queries and carries out these changes on the
        /// loaded machining model; on builds that use this class, any new call to one of these
        /// members fails at run time.
        /// </summary>
        public int GetFaceAllCount() { throw new NotSupportedException(); }
        public string GetFaceStatus(int face_id) { throw new NotSupportedException(); }
        public int GetFaceMeasureGeometry(int face_id) { throw new NotSupportedException(); }
        public int GetFaceAllNext(int index) { throw new NotSupportedException(); }
        public int GetMeasureGeometryFaceCount(int geometry_id) { throw new NotSupportedException(); }
        public int GetMeasureGeometryFaceNext(int geometry_id, int index) { throw new NotSupportedException(); }
        public double GetToleranceValue(int tol_id) { throw new NotSupportedException(); }
        public int GetToleranceAppliedTo(int tol_id) { throw new NotSupportedException(); }
        public int GetDatumSurface(int datum_id) { throw new NotSupportedException(); }
        public string GetFeatureGrade(int fe_id) { throw new NotSupportedException(); }
        public int GetFaceTop() { throw new NotSupportedException(); }
        public int GetFaceBottom() { throw new NotSupportedException(); }
        public int GetFaceFront() { throw new NotSupportedException(); }
        public int GetFaceBack() { throw new NotSupportedException(); }
        public int GetFaceLeft() { throw new NotSupportedException(); }
        public int GetFaceRight() { throw new NotSupportedException(); }
        public int GetEdgeTop(int face_id) { throw new NotSupportedException(); }
        public int GetEdgeBottom(int face_id) { throw new NotSupportedException(); }
        public int GetEdgeFront(int face_id) { throw new NotSupportedException(); }
        public int GetEdgeBack(int face_id) { throw new NotSupportedException(); }
        public int GetEdgeLeft(int face_id) { throw new NotSupportedException(); }
        public int GetEdgeRight(int face_id) { throw new NotSupportedException(); }
        public void PlanSetDeltaUandV(double u, double v) { throw new NotSupportedException(); }
        public void PutProbeResultXPos(int index, double x) { throw new NotSupportedException(); }
        public void PutProbeResultYPos(int index, double y) { throw new NotSupportedException(); }
        public void PutProbeResultZPos(int index, double z) { throw new NotSupportedException(); }
        public int PlanPlane3PointProbing(int wp_id, int index, string wp_nme, int face_id, double space_a, double space_b, int reverse_ab) { throw new NotSupportedException(); }
        public string GetProbeSurfacePosition(int probe_or_ws_id, out double x, out double y, out double z, out double i, out double j, out double k) { throw new NotSupportedException(); }
        public void PlanUsingXandY() { throw new NotSupportedException(); }
        public void PlanUsingXorY() { throw new NotSupportedException(); }
        public int GetToleranceDatumNext(int tol_id, int index) { throw new NotSupportedException(); }
        public int GetToleranceDatumNextPrecedence(int tol_id, int index) { throw new NotSupportedException(); }
        public int GetToleranceGeometryCount(int tol_id) { throw new NotSupportedException(); }
        public int GetToleranceGeometryNext(int tol_id, int index) { throw new NotSupportedException(); }
        public double GetSurfaceTextureParameterValue(int face_id) { throw new NotSupportedException(); }
        public int GetWorkpieceToleranceFaceCount(int wp_id) { throw new NotSupportedException(); }
        public int GetWorkpieceToleranceFaceNext(int wp_id, int index) { throw new NotSupportedException(); }
        public int GetMeasureGeometryCount() { throw new NotSupportedException(); }
        public int GetMeasureGeometryNext(int index) { throw new NotSupportedException(); }
        public string GetMeasureGeometryType(int geo_id) { throw new NotSupportedException(); }
        public int GetMeasureGeometryPlacement(int geo_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c) { throw new NotSupportedException(); }
        public double GetMeasureGeometryRadius(int geo_id) { throw new NotSupportedException(); }
        public int FindPlanarFace(int wp_id, double x, double y, double z, double i, double j, double k, out int count, out int surface_id) { throw new NotSupportedException(); }
        public int FindCylindricalFace(int wp_id, double x, double y, double z, double i, double j, double k, double radius, out int count, out int surface_id) { throw new NotSupportedException(); }
        public int FindFeature(double x, double y, double z, double i, double j, double k, string type) { throw new NotSupportedException(); }
        public int NavigateToleranceToWorkingstepCount(int tol_id) { throw new NotSupportedException(); }
        public int NavigateToleranceToWorkingstepNext(int tol_id, int index) { throw new NotSupportedException(); }
        public int GetDatumCount() { throw new NotSupportedException(); }
        public int GetDatumNext(int index, out string label, out string modifier) { throw new NotSupportedException(); }
        public int GetToleranceFaceOriginCount(int tol_id) { throw new NotSupportedException(); }
        public int GetToleranceFaceOriginNext(int tol_id, int index) { throw new NotSupportedException(); }
        public int GetToleranceFaceTargetCount(int tol_id) { throw new NotSupportedException(); }
        public int GetToleranceFaceTargetNext(int tol_id, int index) { throw new NotSupportedException(); }
        public int AddToleranceCircularRunout(int fea_id, double value, string datums) { throw new NotSupportedException(); }
        public int AddToleranceCoaxiality(int fea_id, double value, string datums) { throw new NotSupportedException(); }
        public int AddToleranceTotalRunout(int fea_id, double value, string datums) { throw new NotSupportedException(); }
        public int AddToleranceDistanceAngularLocation(int fea1_id, int fea2_id, double value, double plus, double minus) { throw new NotSupportedException(); }
        public int GetWorkpieceFaceCount(int wp_id) { throw new NotSupportedException(); }
        public int GetWorkpieceFaceNext(int wp_id, int index) { throw new NotSupportedException(); }
        public void AddDatumToTolerance(int tol_id, int dat_id, int precedence) { throw new NotSupportedException(); }
        public double GetToolCurrentDiameter(int tl_id, out int nominal_set, out int current_set, out double nominal_value) { throw new NotSupportedException(); }
        public double GetToolCurrentRadius(int tl_id, out int nominal_set, out int current_set, out double nominal_value) { throw new NotSupportedException(); }
        public double GetToolCurrentLength(int tl_id, out int nominal_set, out int current_set, out double nominal_value) { throw new NotSupportedException(); }
        public void PutToolCurrentLength(int tl_id, double current_length) { throw new NotSupportedException(); }
        public void PutToolCurrentDiameter(int tl_id, double current_diameter) { throw new NotSupportedException(); }
        public void PutToolCurrentRadius(int tl_id, double current_corner_radius) { throw new NotSupportedException(); }
        public int NavigateFaceToToleranceCount(int face_id) { throw new NotSupportedException(); }
        public int NavigateFaceToToleranceNext(int face_id, int index) { throw new NotSupportedException(); }
        public int NavigateFaceToToolCount(int face_id) { throw new NotSupportedException(); }
        public int NavigateFaceToToolNext(int face_id, int index) { throw new NotSupportedException(); }
        public int NavigateFaceToWorkingstepCount(int face_id) { throw new NotSupportedException(); }
        public int NavigateFaceToWorkingstepNext(int face_id, int index) { throw new NotSupportedException(); }
        public int GetProbeFace(int ws_id) { throw new NotSupportedException(); }
        public int IsSizeDimension(int tol_id) { throw new NotSupportedException(); }
        public int IsLocationDimension(int tol_id) { throw new NotSupportedException(); }
        public int IsGeometricTolerance(int tol_id) { throw new NotSupportedException(); }
        public int IsSurfaceTextureParameter(int tol_id) { throw new NotSupportedException(); }
        public int GetWorkingstepFaceCount(int ws_id) { throw new NotSupportedException(); }
        public int GetWorkingstepFaceNext(int ws_id, int index) { throw new NotSupportedException(); }
        public int GetWorkplanFaceCount(int wp_id) { throw new NotSupportedException(); }
        public int GetWorkplanFaceNext(int wp_id, int index) { throw new NotSupportedException(); }
        public int GetToleranceAppliedToOrigin(int tol_id) { throw new NotSupportedException(); }
        public int GetToleranceAppliedToTarget(int tol_id) { throw new NotSupportedException(); }
        public int GetCalloutFaceCount(int ent_id) { throw new NotSupportedException(); }
        public int GetCalloutFaceNext(int ent_id, int index) { throw new NotSupportedException(); }
        public int NavigateFaceToProbingCount(int face_id) { throw new NotSupportedException(); }
        public int NavigateFaceToProbingNext(int face_id, int index) { throw new NotSupportedException(); }
        public void PlanUsingClearAlways() { throw new NotSupportedException(); }
        public void PlanUsingClearAtStartEndOnly() { throw new NotSupportedException(); }
        public int PlanProbingAddPoint(int wp_id, int index, string ws_name, int face_id, double x, double y, double z, double i, double j, double k) { throw new NotSupportedException(); }
        public int GetFeatureFaceCount(int fea_id) { throw new NotSupportedException(); }
        public int GetFeatureFaceNext(int fea_id, int index) { throw new NotSupportedException(); }
        public int NavigateToleranceToFeatureCount(int tol_id) { throw new NotSupportedException(); }
        public void NavigateToleranceToFeatureNext(int tol_id, int index, ref int fea_id) { throw new NotSupportedException(); }
        public void AddFaceToCalloutRemoveOrigin(int loc_id, int face_id) { throw new NotSupportedException(); }
        public void AddFaceToCalloutRemoveTarget(int loc_id, int face_id) { throw new NotSupportedException(); }
        public void AddFaceToCalloutRemoveAllTarget(int loc_id) { throw new NotSupportedException(); }
        public void AddFaceToCalloutRemoveAllOrigin(int loc_id) { throw new NotSupportedException(); }
        public int GetCalloutFaceCountOrigin(int loc_id) { throw new NotSupportedException(); }
        public int GetCalloutFaceCountTarget(int loc_id) { throw new NotSupportedException(); }
        public int GetCalloutFaceNextOrigin(int loc_id, int index) { throw new NotSupportedException(); }
        public int GetCalloutFaceNextTarget(int loc_id, int index) { throw new NotSupportedException(); }
        public void AddDatumToToleranceRemove(int tol_id, int dat_id) { throw new NotSupportedException(); }
        public void AddDatumToToleranceRemoveAll(int tol_id) { throw new NotSupportedException(); }
        public int AddDatumTarget(string label, int target_id) { throw new NotSupportedException(); }
        public int AddDatumMaxTarget(string label, int target_id) { throw new NotSupportedException(); }
        public void AddTargetToDatumAdd(int dat_id, int target_id) { throw new NotSupportedException(); }
        public void AddTargetToDatumRemove(int dat_id, int target_id) { throw new NotSupportedException(); }
        public void AddTargetToDatumRemoveAll(int dat_id) { throw new NotSupportedException(); }
        public int AddTargetPoint(int wp_id, double x, double y, double z) { throw new NotSupportedException(); }
        public int AddTargetStraightLine(int wp_id, double length, double x, double y, double z, double i, double j, double k) { throw new NotSupportedException(); }
        public int AddTargetCircle(int wp_id, double diameter, double x, double y, double z, double i, double j, double k) { throw new NotSupportedException(); }
        public int AddTargetRectangle(int wp_id, double length, double width, double x, double y, double z, double i, double j, double k, double a, double b, double c) { throw new NotSupportedException(); }
        public void DeleteDatumTarget(int tag_id) { throw new NotSupportedException(); }
        public int AddDatumLeastTarget(string label, int target_id) { throw new NotSupportedException(); }
        public void PickToolpath(int ws_id, int tp_id, double ws_param, double tp_param, double x, double y, double z) { throw new NotSupportedException(); }
    }
}
