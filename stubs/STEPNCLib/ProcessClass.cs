// Stand-in for the machining library's COM class ProcessClass, which this machine cannot create
// (no COM on Mono). Compiled into 002 on non-Windows builds; the coclass interface STEPNCLib.Process
// creates it there. Members that no line of the program calls throw NotSupportedException.
using System;

namespace STEPNCLib.StandIn
{
    public partial class ProcessClass : STEPNCLib.Process
    {
        /// <summary>
        /// Each member here throws NotSupportedException as soon as it is called and ignores its
        /// arguments, so none of these process calls changes anything, and the int-returning ones
        /// such as SecondWorkingstep and FindOrMakeTechnology never give back an id, unlike the
        /// library, which carries these operations out.
        /// </summary>
        public void PlaneRoughMilling(int ws_id, double allowance, double axial_depth) { throw new NotSupportedException(); }
        public void PlaneFinishMilling(int ws_id, double allowance, double axial_depth) { throw new NotSupportedException(); }
        public void BottomSideFinishMilling(int ws_id, double side_allowance, double bottom_allowance, double radial_depth, double axial_depth) { throw new NotSupportedException(); }
        public void SideRoughMilling(int ws_id, double side_allowance, double radial_depth, double axial_depth) { throw new NotSupportedException(); }
        public void BottomSideRoughMilling(int ws_id, double side_allowance, double bottom_allowance, double radial_depth, double axial_depth) { throw new NotSupportedException(); }
        public void SideFinishMilling(int ws_id, double side_allowance, double radial_depth, double axial_depth) { throw new NotSupportedException(); }
        public void Drilling(int ws_id, double cutting_depth, double dwell_time_bottom, double feed_on_retract, double previous_diameter) { throw new NotSupportedException(); }
        public void MultistepDrilling(int ws_id, double cutting_depth, double depth_of_step, double first_depth, double retract_distance, double dwell_time_bottom, double feed_on_retract, double dwell_time_step, double previous_diameter) { throw new NotSupportedException(); }
        public void Tapping(int ws_id, double cutting_depth, int compensation_chuck_required, double dwell_time_bottom, double feed_on_retract, double previous_diameter) { throw new NotSupportedException(); }
        public void Reaming(int ws_id, double cutting_depth, double dwell_time_bottom, double feed_on_retract, double previous_diameter, int spindle_stop_at_bottom, double waiting_x, double waiting_y, double waiting_z, double depth_of_test_cut) { throw new NotSupportedException(); }
        public void Boring(int ws_id, double cutting_depth, double dwell_time_bottom, double feed_on_retract, double previous_diameter, int spindle_stop_at_bottom, double waiting_x, double waiting_y, double waiting_z, double depth_of_test_cut) { throw new NotSupportedException(); }
        public void Inches() { throw new NotSupportedException(); }
        public void Millimeters() { throw new NotSupportedException(); }
        public void Open238(string file_name) { throw new NotSupportedException(); }
        public void SaveAsModules(string file_name) { throw new NotSupportedException(); }
        public void SaveAsP21(string file_name) { throw new NotSupportedException(); }
        public void Reset() { throw new NotSupportedException(); }
        public void OpenNewProject(string file_name) { throw new NotSupportedException(); }
        public void BlockRawpiece(string name, double x, double y, double z, double length, double width, double height) { throw new NotSupportedException(); }
        public void CylinderRawpiece(string name, double x, double y, double z, double length, double diameter) { throw new NotSupportedException(); }
        public void RetractPlane(int ws_id, double z) { throw new NotSupportedException(); }
        public void ToolIdentifier(int ws_id, string identifier) { throw new NotSupportedException(); }
        public void DrillPointAdd(int ws_id, double x, double y, double z) { throw new NotSupportedException(); }
        public void CoolantOn(int ws_id) { throw new NotSupportedException(); }
        public void CoolantOff(int ws_id) { throw new NotSupportedException(); }
        public void CoolantMist(int ws_id) { throw new NotSupportedException(); }
        public void DrillWorkingstepAdd(int ws_id, double x, double y, double z) { throw new NotSupportedException(); }
        public int SecondWorkingstep(int first_ws_id) { throw new NotSupportedException(); }
        public void Shutdown() { throw new NotSupportedException(); }
        public void ClearancePlane(int ws_id, double z) { throw new NotSupportedException(); }
        public int FindOrMakeTechnology(double feed, double speed) { throw new NotSupportedException(); }
        public void SetTechnologyForPath(int path_id, int tech_id) { throw new NotSupportedException(); }
        public void SetSurfacePropertyForWorkpiece(int wp_id, string value) { throw new NotSupportedException(); }
        public void SetSurfacePropertyForWorkingstep(int ws_id, string val) { throw new NotSupportedException(); }
        public void SetCuttingComponentParametersLifeMaterial(int tl_id, double life, string material) { throw new NotSupportedException(); }
        public void SetPathDepth(int path_id, double depth) { throw new NotSupportedException(); }
        public void SetPathOvercut(int path_id, double overcut) { throw new NotSupportedException(); }
        public int FindOrMakeTechologyCSS(double feed, double speed, double max_speed) { throw new NotSupportedException(); }
        public void SetOverride(int pt_id, double value) { throw new NotSupportedException(); }
        public void DrillingStrategy(int ws_id, double reduced_cut_at_start, double reduced_feed_at_start, double depth_of_start, double reduced_cut_at_end, double reduced_feed_at_end, double depth_of_end) { throw new NotSupportedException(); }
        public void MillingStrategyApproachPlungeToolaxis(int ws_id) { throw new NotSupportedException(); }
        public void MillingStrategyApproachPlungeRamp(int ws_id, double angle) { throw new NotSupportedException(); }
        public void MillingStrategyApproachPlungeZigzag(int ws_id, double angle, double width) { throw new NotSupportedException(); }
        public void MillingStrategyApproachPlungeHelix(int ws_id, double radius, double angle) { throw new NotSupportedException(); }
        public void MillingStrategyApproachAirAngle(int ws_id, double angle, double travel_length) { throw new NotSupportedException(); }
        public void MillingStrategyApproachAirTangent(int ws_id, double radius) { throw new NotSupportedException(); }
        public void MillingStrategyRetractPlungeToolaxis(int ws_id) { throw new NotSupportedException(); }
        public void MillingStrategyRetractPlungeRamp(int ws_id, double angle) { throw new NotSupportedException(); }
        public void MillingStrategyRetractPlungeZigzag(int ws_id, double angle, double width) { throw new NotSupportedException(); }
        public void MillingStrategyRetractPlungeHelix(int ws_id, double radius, double angle) { throw new NotSupportedException(); }
        public void MillingStrategyRetractAirAngle(int ws_id, double angle, double travel_length) { throw new NotSupportedException(); }
        public void MillingStrategyRetractAirTangent(int ws_id, double radius) { throw new NotSupportedException(); }
        public void MillingStrategyTwo5dCenterMilling(int ws_id) { throw new NotSupportedException(); }
        public void MillingStrategyTwo5dExplicitStrategy(int ws_id) { throw new NotSupportedException(); }
        public void MillingStrategyTwo5dContourSpiral(int ws_id, string cutmode, string rotation_direction) { throw new NotSupportedException(); }
        public void MillingStrategyTwo5dContourParallel(int ws_id, string cutmode, string rotation_direction) { throw new NotSupportedException(); }
        public void MillingStrategyTwo5dContourBidirectional(int ws_id, string spiral_cutmode, string rotation_direction, string stepover_direction, double fi, double fj, double fk) { throw new NotSupportedException(); }
        public void MillingStrategyTwo5dBidirectional(int ws_id, string stepover_direction, string stroke_connection_strategy, double fi, double fj, double fk) { throw new NotSupportedException(); }
        public void MillingStrategyTwo5dBidirectionalContour(int ws_id, string spiral_cutmode, string rotation_direction, string stepover_direction, double fi, double fj, double fk) { throw new NotSupportedException(); }
        public void MillingStrategyTwo5dUnidirectional(int ws_id, string cutmode, double fi, double fj, double fk) { throw new NotSupportedException(); }
    }
}
