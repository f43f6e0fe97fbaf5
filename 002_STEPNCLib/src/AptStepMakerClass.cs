/*
 * Declares a managed wrapper for a COM class, identified by the CLSID in its Guid attribute, so
 * that .NET code can create the COM object with new and call it with ordinary method calls. Every
 * member is an extern virtual method whose body the runtime supplies: the CLR marshals the
 * arguments, forwards the call to the COM object, and converts any results back. Strings travel as
 * BSTRs, numbers as plain doubles and 32-bit ints, and out parameters are written by the server
 * and copied back to the caller's variables. The class has no fields, so all state between calls,
 * and any order the calls need, lives inside the COM object and not here. A failing HRESULT from
 * the server reaches the caller as an exception rather than as a return value.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace STEPNCLib
{
    /// <summary>
    /// Modeling of CoClass - AptStepMakerClass
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("D7CA6060-6A0F-4261-ACA6-862DBD08BA67")]
    public class AptStepMakerClass : IAptStepMaker, STEPNCLib.AptStepMaker
    {
        /// <summary>
        /// DispId gives the number an IDispatch caller, such as code using dynamic, uses to reach
        /// this member, so it must match the number the COM server assigns. For the call,
        /// project_name becomes a newly allocated BSTR that the marshaler frees afterwards, and
        /// nothing comes back.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void NewProject([In, MarshalAs(UnmanagedType.BStr)] string project_name);

        /// <summary>
        /// Method Reset - implementing [Member 4 on interface IAptStepMaker]
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Reset();
        /// <summary>
        /// The file name goes as a BSTR and tool_mode as an unchanged 32-bit int. Nothing on the
        /// managed side checks either value, so any allowed range for tool_mode is enforced only by
        /// the server, if at all.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SecondProject([In, MarshalAs(UnmanagedType.BStr)] string filename, [In] int tool_mode);
        /// <summary>
        /// Only a file name is sent. The wrapper never opens or checks the file, so the server
        /// resolves and reports on a missing or unreadable path, and that report arrives as an
        /// exception.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Workpiece([In, MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// Same shape as Workpiece just above: one BSTR argument and no result. The two calls are
        /// independent on the managed side, and neither remembers what the other was given.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Rawpiece([In, MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// The part name is passed as a BSTR unchanged. No trimming, length limit or empty-string
        /// check happens before it reaches the server.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void PartNo([In, MarshalAs(UnmanagedType.BStr)] string partname);

        /// <summary>
        /// Method Inches - implementing [Member 10 on interface IAptStepMaker]
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Inches();

        /// <summary>
        /// Method Millimeters - implementing [Member 11 on interface IAptStepMaker]
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Millimeters();

        /// <summary>
        /// Method SetDirection - implementing [Member 12 on interface IAptStepMaker]
        /// </summary>
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetDirection([In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// Three doubles go by value. Unlike SetDirection above, which takes the six values i, j,
        /// k, a, b, c, this member takes only x, y, z, so a position and an orientation are set by
        /// separate calls.
        /// </summary>
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetLocation([In] double x, [In] double y, [In] double z);

        /// <summary>
        /// Method ClearancePlane - implementing [Member 15 on interface IAptStepMaker]
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ClearancePlane([In] double z_coordinate);
        /// <summary>
        /// Takes only a name and returns nothing. NestWorkplanAfter just below takes the same name
        /// plus two ints and returns an int instead.
        /// </summary>
        [DispId(16), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void NestWorkplan([In, MarshalAs(UnmanagedType.BStr)] string plan_name);
        /// <summary>
        /// Follows a shape shared by several members named ...After: the arguments of the base
        /// call, then an int index and an int id, with an int result. The index and wp_id are
        /// passed as raw ints, and the server alone decides which values are accepted.
        /// </summary>
        [DispId(17), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int NestWorkplanAfter([In, MarshalAs(UnmanagedType.BStr)] string plan_name, [In] int index, [In] int wp_id);
        /// <summary>
        /// Sends one label as a BSTR and returns nothing. WorkingstepAfter below is the positioned
        /// form of the same call.
        /// </summary>
        [DispId(18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Workingstep([In, MarshalAs(UnmanagedType.BStr)] string label);
        /// <summary>
        /// Compared with Workingstep, adds index and plan_id and returns an int. Since index and
        /// plan_id are both ints, swapping them still compiles, so their order must be kept by
        /// hand.
        /// </summary>
        [DispId(19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int WorkingstepAfter([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int index, [In] int plan_id);

        /// <summary>
        /// Method EndWorkplan - implementing [Member 21 on interface IAptStepMaker]
        /// </summary>
        [DispId(21), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void EndWorkplan();
        /// <summary>
        /// The speed goes as a double with no unit conversion on the managed side. Any unit set by
        /// SpindleSpeedUnit or Inches/Millimeters is applied by the server, not here.
        /// </summary>
        [DispId(22), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SpindleSpeed([In] double speed);
        /// <summary>
        /// The single parameter is named speed, just as in SpindleSpeed. It is sent as a plain
        /// double, and FeedrateUnit further down is a separate call that this wrapper does not
        /// combine with it.
        /// </summary>
        [DispId(23), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Feedrate([In] double speed);

        /// <summary>
        /// Method Rapid - implementing [Member 24 on interface IAptStepMaker]
        /// </summary>
        [DispId(24), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Rapid();

        /// <summary>
        /// Method CoolantOn - implementing [Member 25 on interface IAptStepMaker]
        /// </summary>
        [DispId(25), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CoolantOn();

        /// <summary>
        /// Method CoolantOff - implementing [Member 26 on interface IAptStepMaker]
        /// </summary>
        [DispId(26), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CoolantOff();

        /// <summary>
        /// Method MultaxOn - implementing [Member 27 on interface IAptStepMaker]
        /// </summary>
        [DispId(27), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void MultaxOn();

        /// <summary>
        /// Method MultaxOff - implementing [Member 28 on interface IAptStepMaker]
        /// </summary>
        [DispId(28), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void MultaxOff();

        /// <summary>
        /// Method ContactOn - implementing [Member 29 on interface IAptStepMaker]
        /// </summary>
        [DispId(29), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ContactOn();

        /// <summary>
        /// Method CenterOn - implementing [Member 30 on interface IAptStepMaker]
        /// </summary>
        [DispId(30), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CenterOn();

        /// <summary>
        /// Method Left - implementing [Member 31 on interface IAptStepMaker]
        /// </summary>
        [DispId(31), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Left();

        /// <summary>
        /// Method Right - implementing [Member 32 on interface IAptStepMaker]
        /// </summary>
        [DispId(32), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Right();
        /// <summary>
        /// Seven doubles in a fixed order, one of them named unused. That argument is still
        /// marshaled and sent, because its position is part of the COM signature, so callers must
        /// pass some value for it. Since all seven are doubles, the compiler cannot catch a swapped
        /// pair.
        /// </summary>
        [DispId(33), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DefineTool([In] double tool_diameter, [In] double tool_radius, [In] double horizontal_distance, [In] double vertical_distance, [In] double unused, [In] double angle, [In] double height);
        /// <summary>
        /// Returns a raw 32-bit int, not a bool. Callers interpret the value themselves because the
        /// wrapper maps nothing to true or false. The tool number here is an int, while
        /// SetToolNumber below identifies tools by string.
        /// </summary>
        [DispId(34), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int IsToolDefined([In] int tool_number);
        /// <summary>
        /// Both the old and the new id are strings, while LoadTool and IsToolDefined take int tool
        /// numbers. The wrapper does no conversion between the two forms, and swapping old_id and
        /// new_id still compiles.
        /// </summary>
        [DispId(35), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolNumber([In, MarshalAs(UnmanagedType.BStr)] string old_id, [In, MarshalAs(UnmanagedType.BStr)] string new_id);
        /// <summary>
        /// Sends one int tool number and returns nothing. LoadToolWithLength further down is the
        /// same call with an added double length.
        /// </summary>
        [DispId(36), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void LoadTool([In] int tool_number);
        /// <summary>
        /// Passes selctl_number as an unchecked int. The name is used as it stands, and the server
        /// handles any rule on the value.
        /// </summary>
        [DispId(37), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SELCTLTool([In] int selctl_number);
        /// <summary>
        /// The first of four GoToXYZ members. All take a label and x, y, z, and they differ only in
        /// the extra trailing doubles, which are none here, i, j, k, a, b, c, or both triples.
        /// </summary>
        [DispId(38), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GoToXYZ([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double x, [In] double y, [In] double z);
        /// <summary>
        /// Adds the i, j, k triple after x, y, z. The label is converted to a BSTR for each call
        /// and freed by the marshaler when the call returns.
        /// </summary>
        [DispId(39), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GoToXYZ_IJK([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k);
        /// <summary>
        /// Same layout as GoToXYZ_IJK but with a, b, c in the last three places. Because both
        /// triples are doubles, calling the wrong variant still compiles and sends the numbers to a
        /// different member.
        /// </summary>
        [DispId(40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GoToXYZ_ABC([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double x, [In] double y, [In] double z, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// Carries both triples: i, j, k first, then a, b, c, for ten numeric arguments after the
        /// label. GoToXYZ_IJK_REF_ABC further down has exactly the same parameter list under
        /// another DispId.
        /// </summary>
        [DispId(41), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GoToXYZ_IJK_ABC([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// ccw is an int rather than a bool, so the value the caller gives reaches the server
        /// unchanged, and the server decides what each value means. The end point comes before the
        /// centre point, then the radius.
        /// </summary>
        [DispId(42), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ArcXYPlane([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double new_x, [In] double new_y, [In] double new_z, [In] double cx, [In] double cy, [In] double cz, [In] double radius, [In] int ccw);
        /// <summary>
        /// Extends the ArcXYPlane list by a, b, c after ccw, giving twelve arguments after the
        /// label. ArcRefABC further down has the same parameter types in the same order.
        /// </summary>
        [DispId(43), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ArcABC([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double new_x, [In] double new_y, [In] double new_z, [In] double cx, [In] double cy, [In] double cz, [In] double radius, [In] int ccw, [In] double a, [In] double b, [In] double c);

        /// <summary>
        /// Method Connector - implementing [Member 44 on interface IAptStepMaker]
        /// </summary>
        [DispId(44), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Connector();
        /// <summary>
        /// One double goes by value with no range check. A negative or zero value reaches the
        /// server as given.
        /// </summary>
        [DispId(48), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CutterDiameterCompensationAssignment([In] double value);
        /// <summary>
        /// Sends two strings, label then message, each as its own BSTR. Swapping them still
        /// compiles, so the order must be kept by hand.
        /// </summary>
        [DispId(50), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void PPrint([In, MarshalAs(UnmanagedType.BStr)] string label, [In, MarshalAs(UnmanagedType.BStr)] string message);
        /// <summary>
        /// The value passes as a plain double. NaN or infinity would go through untouched, because
        /// no managed check exists.
        /// </summary>
        [DispId(51), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetMaximumDeviation([In] double value);
        /// <summary>
        /// Places the int conformance_class between the two strings. The compiler therefore accepts
        /// project_name and top_workplan_name in the wrong order, and the server receives them as
        /// given.
        /// </summary>
        [DispId(52), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void NewProjectWithCCandWP([In, MarshalAs(UnmanagedType.BStr)] string project_name, [In] int conformance_class, [In, MarshalAs(UnmanagedType.BStr)] string top_workplan_name);

        /// <summary>
        /// Method GetCurrentWorkingstep - implementing [Member 53 on interface IAptStepMaker]
        /// </summary>
        [DispId(53), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentWorkingstep();
        /// <summary>
        /// Like the other parameterless GetCurrent members, takes no arguments, so the int it
        /// returns can come only from the COM object itself and not from the caller.
        /// </summary>
        [DispId(54), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentWorkplan();
        /// <summary>
        /// Returns an int with nothing passed in. The value reflects whatever the COM object holds
        /// at the moment of the call.
        /// </summary>
        [DispId(56), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentToolpath();
        /// <summary>
        /// Parameterless int getter, marshaled just like GetCurrentToolpath. Only the DispId tells
        /// the two apart for late-bound callers.
        /// </summary>
        [DispId(57), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentTech();
        /// <summary>
        /// Another parameterless int getter. It has its own DispId, so renaming the method would
        /// not change which server member an IDispatch caller reaches.
        /// </summary>
        [DispId(58), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentFunction();
        /// <summary>
        /// Writes nothing on the managed side: the file name is handed to the server as a BSTR, and
        /// the server does any file output. SaveFastAsModules further down has the same signature.
        /// </summary>
        [DispId(59), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SaveAsModules([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Same shape as SaveAsModules. SaveFastAsP21 and SaveAsP21WithSTRL further down are the
        /// related forms with the same or extended arguments.
        /// </summary>
        [DispId(60), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SaveAsP21([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Takes only a label. GoHomeAfter further down adds index and plan_id and returns an int.
        /// </summary>
        [DispId(62), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GoHome([In, MarshalAs(UnmanagedType.BStr)] string label);
        /// <summary>
        /// Takes one label string. StopAfter and OptionalStopAfter further down are positioned
        /// forms with an int result.
        /// </summary>
        [DispId(63), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Stop([In, MarshalAs(UnmanagedType.BStr)] string label);
        /// <summary>
        /// Unlike DefineTool, no parameter here carries [In]. By-value parameters are in-only by
        /// default, so the marshaling is the same. The call adds a trailing identifier string after
        /// the seven doubles.
        /// </summary>
        [DispId(64), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DefineTool2(double tool_diameter, double tool_radius, double horizontal_distance, double vertical_distance, double unused, double angle, double height, [MarshalAs(UnmanagedType.BStr)] string identifier);

        /// <summary>
        /// Method CoolantMist - implementing [Member 65 on interface IAptStepMaker]
        /// </summary>
        [DispId(65), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CoolantMist();
        /// <summary>
        /// No arguments and no result. After it, any further calls on the same object depend only
        /// on how the server handles them.
        /// </summary>
        [DispId(66), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Shutdown();
        /// <summary>
        /// One double, named z_value, passes by value. ClearancePlane above also takes a single z
        /// double under a different DispId.
        /// </summary>
        [DispId(68), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void RetractPlane([In] double z_value);
        /// <summary>
        /// Sends a file name as a BSTR. GetCurrentFixture and DeleteFixture further down take no
        /// arguments.
        /// </summary>
        [DispId(69), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Fixture([In, MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// Parameterless int getter. It sits next to GetCurrentWorkpiece and GetCurrentRawpiece,
        /// which have the same signature.
        /// </summary>
        [DispId(70), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentProject();
        /// <summary>
        /// Returns an int chosen by the server with no input. The ints passed as wp_id elsewhere
        /// are plain 32-bit values of the same type.
        /// </summary>
        [DispId(71), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentWorkpiece();
        /// <summary>
        /// Parameterless and int-returning, like GetCurrentWorkpiece. RawpieceOfWorkpiece further
        /// down takes an rp_id and a wp_id as a pair of ints.
        /// </summary>
        [DispId(72), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentRawpiece();
        /// <summary>
        /// Parameterless int getter, separate from GetExecutableWorkpieceFixture, which takes an
        /// executable id.
        /// </summary>
        [DispId(76), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentFixture();
        /// <summary>
        /// The file name comes first, then the tool identifier. ExportToolGeometry further down
        /// takes the same two strings in the reverse order, and because both are strings a mix-up
        /// compiles.
        /// </summary>
        [DispId(80), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ToolGeometry([In, MarshalAs(UnmanagedType.BStr)] string file_name, [In, MarshalAs(UnmanagedType.BStr)] string tool_identifier);
        /// <summary>
        /// Looks up by a string parameter whose name is used as it stands and returns an int.
        /// Nothing on the managed side caches the result, so every call goes to the server.
        /// </summary>
        [DispId(81), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetToolShapeID([In, MarshalAs(UnmanagedType.BStr)] string nme);
        /// <summary>
        /// The tool_number parameter here is a string, though LoadTool takes an int tool number.
        /// GetToolIdentifier further down takes the same string form.
        /// </summary>
        [DispId(82), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolIdentifier([In, MarshalAs(UnmanagedType.BStr)] string tool_number, [In, MarshalAs(UnmanagedType.BStr)] string identifier);
        /// <summary>
        /// The server returns a BSTR, which the marshaler copies into a new .NET string and then
        /// frees. The caller never handles the BSTR itself.
        /// </summary>
        [DispId(85), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolGeometryTag([In] int pd_id);

        /// <summary>
        /// Method ExportAsSiemens - implementing [Member 86 on interface IAptStepMaker]
        /// </summary>
        [DispId(86), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsSiemens([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Each ExportAs... member has this same shape: one file name string and no result. Only
        /// the member chosen, and its DispId, differ between them.
        /// </summary>
        [DispId(87), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsFanuc([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Three doubles go by value. FirstPathStartAxis just below takes its own three doubles as
        /// i, j, k.
        /// </summary>
        [DispId(88), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void FirstPathStartPoint([In] double x, [In] double y, [In] double z);
        /// <summary>
        /// Same marshaling as FirstPathStartPoint. The two calls are independent, so setting one
        /// does not set the other on the managed side.
        /// </summary>
        [DispId(89), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void FirstPathStartAxis([In] double i, [In] double j, [In] double k);
        /// <summary>
        /// wp_id leads, followed by nine doubles in x, y, z, i, j, k, a, b, c order.
        /// GetWorkpiecePlacement just below reads back the same nine values in the same order.
        /// </summary>
        [DispId(91), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void PutWorkpiecePlacement([In] int wp_id, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// The nine out doubles need no value from the caller. When the call returns without an
        /// exception, each holds what the server wrote. If an exception is thrown, callers should
        /// not rely on their contents.
        /// </summary>
        [DispId(92), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GetWorkpiecePlacement([In] int wp_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        /// <summary>
        /// Takes an x, y, z triple by value and returns nothing. Any change to stored geometry
        /// happens in the server.
        /// </summary>
        [DispId(97), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void MoveAllPartGeometry([In] double x, [In] double y, [In] double z);
        /// <summary>
        /// One file name, as for Workpiece and Rawpiece separately above. This member sends the
        /// name once through its own DispId.
        /// </summary>
        [DispId(98), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkpieceAndRawpiece([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Opens by file name through the server. Open238, OpenSTEP and Open224andMakeWorkingSteps
        /// further down share this single-string signature.
        /// </summary>
        [DispId(99), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Open224([In, MarshalAs(UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Method GetWorkpiecePlacementM2 - implementing [Member 108 on interface IAptStepMaker]
        /// </summary>
        [DispId(108), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetWorkpiecePlacementM2([In] int wp_id);
        /// <summary>
        /// pvar is marshaled as a VARIANT whose type follows the object's runtime type. For
        /// example, a boxed double becomes VT_R8 and a double[] becomes a SAFEARRAY of doubles.
        /// Which VARIANT shapes the server accepts is not decided here.
        /// </summary>
        [DispId(109), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void PutWorkpiecePlacementM2([In] int wp_id, [In, MarshalAs(UnmanagedType.Struct)] object pvar);
        /// <summary>
        /// wp_id is an int and file_name a BSTR. Being of different types, they cannot be swapped
        /// without a compile error.
        /// </summary>
        [DispId(134), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportWorkpiece([In] int wp_id, [In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Returns a double straight from the server. No unit conversion or rounding is applied on
        /// the managed side.
        /// </summary>
        [DispId(136), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetCurrentFeed();
        /// <summary>
        /// Parameterless double getter, paired with GetCurrentFeed above.
        /// </summary>
        [DispId(137), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern double GetCurrentSpeed();
        /// <summary>
        /// Six out doubles, filled in x, y, z, i, j, k order. Callers may pass uninitialized
        /// variables, because the marshaler copies back whatever the server writes.
        /// </summary>
        [DispId(138), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GetCurrentLocation(out double x, out double y, out double z, out double i, out double j, out double k);
        /// <summary>
        /// A single file name goes as a BSTR. The server decides what "all" covers.
        /// </summary>
        [DispId(140), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAll([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Reads from a file through the server, and only the name crosses the boundary.
        /// ReadUgsAPTclfile, ReadProeAPTclfile and ReadCatiaAptPlateClfile share this signature.
        /// </summary>
        [DispId(141), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ReadCatiaAPTclfile([In, MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// The tool number here is an int, placed after the file name, while ToolGeometry takes a
        /// string tool identifier. Both are simply forwarded.
        /// </summary>
        [DispId(142), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GeometryForToolNumber([In, MarshalAs(UnmanagedType.BStr)] string file_name, [In] int number);
        /// <summary>
        /// Same single-string shape as Open224, reaching a different server member through its own
        /// DispId.
        /// </summary>
        [DispId(143), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Open238([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// The tool_identifier comes first and the file_name second, the reverse of ToolGeometry
        /// above. Keep the order when calling, since the compiler accepts either.
        /// </summary>
        [DispId(144), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportToolGeometry([In, MarshalAs(UnmanagedType.BStr)] string tool_identifier, [In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// One filename string and no result. It is a separate member from the Catia and Proe
        /// readers next to it.
        /// </summary>
        [DispId(145), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ReadUgsAPTclfile([In, MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// Same shape as ReadUgsAPTclfile. Each reader has its own DispId, so late-bound callers
        /// select them by number.
        /// </summary>
        [DispId(146), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ReadProeAPTclfile([In, MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// No arguments and no result, like Inches above. The two reach different server members
        /// through DispIds 10 and 147.
        /// </summary>
        [DispId(147), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DefaultToInches();
        /// <summary>
        /// Parameterless, parallel to Millimeters, which has DispId 11.
        /// </summary>
        [DispId(148), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DefaultToMillimeters();
        /// <summary>
        /// Takes nothing and returns nothing. Any effect on the COM object's state is not visible
        /// from the managed side.
        /// </summary>
        [DispId(149), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Clean();
        /// <summary>
        /// Single file name, like Open224, reaching its own DispId 150.
        /// </summary>
        [DispId(150), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Open224andMakeWorkingSteps([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Returns an int with no arguments, so no workpiece id is passed, unlike
        /// GetWorkpieceShapeCount further down.
        /// </summary>
        [DispId(151), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceProbeCount();
        /// <summary>
        /// Export shape again: one file name BSTR and no result.
        /// </summary>
        [DispId(153), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsOkuma([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Same as ExportAsOkuma with a different DispId.
        /// </summary>
        [DispId(154), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsMDSI([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Parameterless setter. SetModeTurn just below is its counterpart, and the wrapper keeps
        /// no record of which was called last.
        /// </summary>
        [DispId(155), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetModeMill();
        /// <summary>
        /// Counterpart of SetModeMill. Any mode it sets is held only by the COM object.
        /// </summary>
        [DispId(156), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetModeTurn();
        /// <summary>
        /// The unit is passed as free text in a BSTR, with no enumeration or validation here. An
        /// unknown string reaches the server unchanged.
        /// </summary>
        [DispId(157), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void FeedrateUnit([In, MarshalAs(UnmanagedType.BStr)] string unit);
        /// <summary>
        /// Same free-text unit parameter as FeedrateUnit, aimed at spindle speed.
        /// </summary>
        [DispId(158), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SpindleSpeedUnit([In, MarshalAs(UnmanagedType.BStr)] string unit);
        /// <summary>
        /// Two doubles, value then max, passed in that order. Both are doubles, so swapping them
        /// still compiles.
        /// </summary>
        [DispId(159), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void FeedrateCSS([In] double value, [In] double max);
        /// <summary>
        /// Label-only, like Stop. OptionalStopAfter further down is its positioned form.
        /// </summary>
        [DispId(160), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void OptionalStop([In, MarshalAs(UnmanagedType.BStr)] string label);
        /// <summary>
        /// Import by file name. Only the name crosses into the server.
        /// </summary>
        [DispId(161), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ImportHaas([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Same single-string import shape as ImportHaas.
        /// </summary>
        [DispId(162), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ImportFanuc([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Export by file name, alongside the other ExportAs members.
        /// </summary>
        [DispId(163), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsHaas([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Passes a file name and returns nothing. Whatever configuration it applies stays inside
        /// the server.
        /// </summary>
        [DispId(164), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void RunConfiguration([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Returns the current tool as an int. GetToolNumber further down returns a tool number as
        /// a string for a given id.
        /// </summary>
        [DispId(165), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentTool();
        /// <summary>
        /// new_unit is free text sent as a BSTR. The managed side checks nothing.
        /// </summary>
        [DispId(166), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportUnits([In, MarshalAs(UnmanagedType.BStr)] string new_unit);
        /// <summary>
        /// offset_register is a raw int, so no range such as a register count is enforced before
        /// the call.
        /// </summary>
        [DispId(167), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportWorkoffset([In] int offset_register);
        /// <summary>
        /// num_digits is a raw int. A zero or negative value is not rejected here.
        /// </summary>
        [DispId(168), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportNumberOfDigits([In] int num_digits);
        /// <summary>
        /// Members with a yn parameter take an int instead of a bool, so the value given is sent
        /// unchanged. The server decides which values mean yes or no.
        /// </summary>
        [DispId(169), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportInsertStopAfterWorkingstep([In] int yn);
        /// <summary>
        /// The program id goes as a string, not a number, so leading zeros or letters are kept
        /// exactly as given.
        /// </summary>
        [DispId(170), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportProgramId([In, MarshalAs(UnmanagedType.BStr)] string id);
        /// <summary>
        /// Unlike SetCNCexportMatrixOff just below, this returns an int. The result is whatever the
        /// server reports and is not checked here.
        /// </summary>
        [DispId(171), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int SetCNCexportMatrixOn();
        /// <summary>
        /// Returns nothing, in contrast to SetCNCexportMatrixOn.
        /// </summary>
        [DispId(172), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportMatrixOff();
        /// <summary>
        /// Another int yn flag passed unchanged.
        /// </summary>
        [DispId(173), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportUsingTCP([In] int yn);
        /// <summary>
        /// Same int yn convention as the other SetCNCexport flags.
        /// </summary>
        [DispId(174), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportUsingBlocknumbers([In] int yn);
        /// <summary>
        /// Parameterless switch, paired with SetToolAutoNumberOff. Any flag lives in the server.
        /// </summary>
        [DispId(175), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolAutoNumberOn();
        /// <summary>
        /// Counterpart of SetToolAutoNumberOn.
        /// </summary>
        [DispId(176), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetToolAutoNumberOff();
        /// <summary>
        /// The style is a free-text string rather than an enum, so a misspelt style still compiles
        /// and is handled by the server.
        /// </summary>
        [DispId(177), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportCNC([In, MarshalAs(UnmanagedType.BStr)] string file_name, [In, MarshalAs(UnmanagedType.BStr)] string style);
        /// <summary>
        /// File reader with the same single-string signature as ReadCatiaAPTclfile, under DispId
        /// 178.
        /// </summary>
        [DispId(178), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ReadCatiaAptPlateClfile([In, MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// Takes an int wp_id and a string sname and returns an int. WorkplanToSelective further
        /// down takes only the id.
        /// </summary>
        [DispId(179), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int ConvertWorkplanToSelective([In] int wp_id, [In, MarshalAs(UnmanagedType.BStr)] string sname);
        /// <summary>
        /// Import by file name, as for ImportHaas and ImportFanuc.
        /// </summary>
        [DispId(180), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ImportSiemens([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Export by file name with no result.
        /// </summary>
        [DispId(181), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsESAB([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Export by file name. ExportAsDmisCNC just below has the same signature.
        /// </summary>
        [DispId(182), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsDmisManual([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Same shape as ExportAsDmisManual, under DispId 183.
        /// </summary>
        [DispId(183), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsDmisCNC([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Export by file name, as for ExportAsHeidenhainBC just below.
        /// </summary>
        [DispId(184), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsHeidenhainAC([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Same signature as ExportAsHeidenhainAC, under DispId 185.
        /// </summary>
        [DispId(185), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsHeidenhainBC([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Method SecondProjectTransform - implementing [Member 186 on interface IAptStepMaker]
        /// </summary>
        [DispId(186), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SecondProjectTransform([In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);

        /// <summary>
        /// Method GoHomeAfter - implementing [Member 187 on interface IAptStepMaker]
        /// </summary>
        [DispId(187), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GoHomeAfter([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int index, [In] int plan_id);

        /// <summary>
        /// Method StopAfter - implementing [Member 188 on interface IAptStepMaker]
        /// </summary>
        [DispId(188), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int StopAfter([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int index, [In] int plan_id);
        /// <summary>
        /// Shares the label, index, plan_id shape and the int result with StopAfter and GoHomeAfter
        /// above.
        /// </summary>
        [DispId(189), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int OptionalStopAfter([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int index, [In] int plan_id);
        /// <summary>
        /// Carries both PPrint strings before the index and plan_id ints. Each string becomes its
        /// own BSTR for the call.
        /// </summary>
        [DispId(190), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int PPrintAfter([In, MarshalAs(UnmanagedType.BStr)] string label, [In, MarshalAs(UnmanagedType.BStr)] string message, [In] int index, [In] int plan_id);
        /// <summary>
        /// Two strings, label then description. ExtendedNcFunctionAfter just below is the
        /// positioned form.
        /// </summary>
        [DispId(191), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExtendedNcFunction([In, MarshalAs(UnmanagedType.BStr)] string label, [In, MarshalAs(UnmanagedType.BStr)] string description);
        /// <summary>
        /// Same layout as PPrintAfter: two strings, then index and plan_id, returning an int.
        /// </summary>
        [DispId(192), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int ExtendedNcFunctionAfter([In, MarshalAs(UnmanagedType.BStr)] string label, [In, MarshalAs(UnmanagedType.BStr)] string description, [In] int index, [In] int plan_id);
        /// <summary>
        /// Parameterless switch, paired with SetDefineArcUsingViaOff.
        /// </summary>
        [DispId(193), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetDefineArcUsingViaOn();
        /// <summary>
        /// Counterpart of SetDefineArcUsingViaOn. The wrapper keeps no flag of its own.
        /// </summary>
        [DispId(194), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetDefineArcUsingViaOff();
        /// <summary>
        /// Takes a directory path as a BSTR. No check that the directory exists happens on the
        /// managed side.
        /// </summary>
        [DispId(195), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void LoadISO13399Data([In, MarshalAs(UnmanagedType.BStr)] string directory);
        /// <summary>
        /// The output directory is passed as given. The server does any creation or writing.
        /// </summary>
        [DispId(196), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SaveISO13399Data([In, MarshalAs(UnmanagedType.BStr)] string out_directory);
        /// <summary>
        /// int yn flag, passed unchanged like the other SetCNCexport switches.
        /// </summary>
        [DispId(197), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportTraceability([In] int yn);
        /// <summary>
        /// int yn flag, as for SetCNCexportTraceability.
        /// </summary>
        [DispId(198), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportSpeedOverride([In] int yn);
        /// <summary>
        /// Parameterless switch, paired with SetDebuggingNamesOff.
        /// </summary>
        [DispId(199), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetDebuggingNamesOn();
        /// <summary>
        /// Counterpart of SetDebuggingNamesOn.
        /// </summary>
        [DispId(200), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetDebuggingNamesOff();
        /// <summary>
        /// Method WorkpieceSecondPlacement - implementing [Member 201 on interface IAptStepMaker]
        /// </summary>
        [DispId(201), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int WorkpieceSecondPlacement([In] int wp_id, [In, MarshalAs(UnmanagedType.BStr)] string name, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// rp_id comes first and wp_id second. Both are ints, so swapping them compiles and sends
        /// the ids the other way round.
        /// </summary>
        [DispId(204), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void RawpieceOfWorkpiece([In] int rp_id, [In] int wp_id);
        /// <summary>
        /// Parameterless int getter, like the other GetCurrent members.
        /// </summary>
        [DispId(205), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCurrentLastExecutable();
        /// <summary>
        /// The label is a string and index_value an int. IndexTableAfter just below appends index
        /// and plan_id, so three ints end up in a row.
        /// </summary>
        [DispId(206), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void IndexTable([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int index_value);
        /// <summary>
        /// Three consecutive ints (index_value, index, plan_id) make a silent swap easy. The result
        /// is an int from the server.
        /// </summary>
        [DispId(207), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int IndexTableAfter([In, MarshalAs(UnmanagedType.BStr)] string label, [In] int index_value, [In] int index, [In] int plan_id);
        /// <summary>
        /// Takes one id and returns nothing. WorkingstepReuseAfter just below is the positioned
        /// form.
        /// </summary>
        [DispId(208), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkingstepReuse([In] int ws_id);
        /// <summary>
        /// Unlike the label-taking After members, this one returns void, so there is no result to
        /// read back after the call.
        /// </summary>
        [DispId(209), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkingstepReuseAfter([In] int ws_id, [In] int index, [In] int plan_id);
        /// <summary>
        /// Single exe_id int, with ExecutableReuseAfter as its positioned form.
        /// </summary>
        [DispId(210), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableReuse([In] int exe_id);
        /// <summary>
        /// Same void, three-int layout as WorkingstepReuseAfter.
        /// </summary>
        [DispId(211), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableReuseAfter([In] int exe_id, [In] int index, [In] int plan_id);
        /// <summary>
        /// Takes the id of an existing plan as a plain int and returns nothing.
        /// </summary>
        [DispId(212), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkplanSetupReuse([In] int old_plan_id);
        /// <summary>
        /// A filename string plus an int tool_num. ReplaceMax5APTclfile further down takes a
        /// filename and a ws_id instead.
        /// </summary>
        [DispId(213), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ReadMax5APTclfile([In, MarshalAs(UnmanagedType.BStr)] string filename, [In] int tool_num);
        /// <summary>
        /// Passes exe_id and returns nothing. Any later use of that id depends on the server's
        /// handling.
        /// </summary>
        [DispId(214), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DeleteExecutable([In] int exe_id);
        /// <summary>
        /// Deletes by the string tool identifier used in ToolGeometry and ExportToolGeometry.
        /// </summary>
        [DispId(216), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DeleteToolGeometry([In, MarshalAs(UnmanagedType.BStr)] string tool_identifier);
        /// <summary>
        /// Takes no id, unlike DeleteWorkpiece. The server decides which fixture is affected.
        /// </summary>
        [DispId(217), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DeleteFixture();
        /// <summary>
        /// Parameterless, like DeleteFixture.
        /// </summary>
        [DispId(218), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DeleteRawpiece();
        /// <summary>
        /// Unlike DeleteFixture and DeleteRawpiece, this one takes a wp_id.
        /// </summary>
        [DispId(219), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DeleteWorkpiece([In] int wp_id);
        /// <summary>
        /// Export by file name with no result.
        /// </summary>
        [DispId(220), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAsAPT([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Six doubles in x, y, z, i, j, k order, the same layout as GetCurrentLocation's out
        /// values.
        /// </summary>
        [DispId(221), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ProbeOperation([In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k);
        /// <summary>
        /// Attaches a string to an int entity id. SetNameGet and SetNameType just below read
        /// strings back by the same kind of id.
        /// </summary>
        [DispId(222), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetName([In] int ent_id, [In, MarshalAs(UnmanagedType.BStr)] string name);
        /// <summary>
        /// Returns a BSTR converted to a .NET string. The marshaler frees the native string after
        /// copying it.
        /// </summary>
        [DispId(223), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SetNameGet([In] int ent_id);
        /// <summary>
        /// Same string-return marshaling as SetNameGet, under DispId 224.
        /// </summary>
        [DispId(224), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SetNameType([In] int ent_id);
        /// <summary>
        /// The ws_id is passed with a file name. ExecutableWorkpieceToBe, Removal and Fixture below
        /// share this signature.
        /// </summary>
        [DispId(225), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableWorkpieceAsIs([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Same int-plus-string shape as ExecutableWorkpieceAsIs.
        /// </summary>
        [DispId(226), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableWorkpieceToBe([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Same shape again, under DispId 227.
        /// </summary>
        [DispId(227), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableWorkpieceRemoval([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Getter paired with ExecutableWorkpieceAsIs. It takes an ex_id and returns an int.
        /// </summary>
        [DispId(228), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetExecutableWorkpieceAsIs([In] int ex_id);
        /// <summary>
        /// Getter counterpart of ExecutableWorkpieceToBe.
        /// </summary>
        [DispId(229), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetExecutableWorkpieceToBe([In] int ex_id);
        /// <summary>
        /// Getter counterpart of ExecutableWorkpieceRemoval.
        /// </summary>
        [DispId(230), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetExecutableWorkpieceRemoval([In] int ex_id);
        /// <summary>
        /// Returns an int count for a wp_id. GetWorkpieceShapeNext just below takes the same wp_id
        /// together with an index.
        /// </summary>
        [DispId(231), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceShapeCount([In] int wp_id);
        /// <summary>
        /// Takes wp_id and index and returns an int. Which index values are valid is decided by the
        /// server, not checked here.
        /// </summary>
        [DispId(232), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceShapeNext([In] int wp_id, [In] int index);
        /// <summary>
        /// Takes ws_id and returns an int.
        /// </summary>
        [DispId(233), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetExecutableWorkpieceTool([In] int ws_id);
        /// <summary>
        /// Parameterless switch, paired with CamModeOff.
        /// </summary>
        [DispId(234), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CamModeOn();
        /// <summary>
        /// Counterpart of CamModeOn.
        /// </summary>
        [DispId(235), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CamModeOff();
        /// <summary>
        /// Returns the tool number as a string for an int id, while GetCurrentTool returns an int.
        /// </summary>
        [DispId(236), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolNumber([In] int ws_or_tl_id);
        /// <summary>
        /// Takes a string tool number and returns a string. Both directions use BSTRs managed by
        /// the marshaler.
        /// </summary>
        [DispId(237), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolIdentifier([In, MarshalAs(UnmanagedType.BStr)] string tool_number);
        /// <summary>
        /// Nine doubles in x, y, z, i, j, k, a, b, c order with no id.
        /// WorkingstepToolpathOrientationSet below adds a leading ws_id.
        /// </summary>
        [DispId(238), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkingstepToolpathOrientation([In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// Two adjacent int ids, reuse_ws_id then in_ws_id. Swapping them compiles.
        /// </summary>
        [DispId(239), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkingstepToolpathOrientationReuse([In] int reuse_ws_id, [In] int in_ws_id);
        /// <summary>
        /// One ws_id and no result, with WorkingstepOperationReuseAfter as its positioned form.
        /// </summary>
        [DispId(240), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkingstepOperationReuse([In] int ws_id);
        /// <summary>
        /// Void three-int layout, like the other Reuse...After members.
        /// </summary>
        [DispId(241), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkingstepOperationReuseAfter([In] int ws_id, [In] int index, [In] int plan_id);
        /// <summary>
        /// ws_id followed by the same nine doubles as WorkingstepToolpathOrientation.
        /// </summary>
        [DispId(242), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkingstepToolpathOrientationSet([In] int ws_id, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// Takes a ws_id. SetCNCexportExecDisabled and GetCNCexportExecIsEnabled just below use the
        /// same id.
        /// </summary>
        [DispId(243), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportExecEnabled([In] int ws_id);
        /// <summary>
        /// Counterpart of SetCNCexportExecEnabled.
        /// </summary>
        [DispId(244), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportExecDisabled([In] int ws_id);
        /// <summary>
        /// Returns an int, not a bool, so callers interpret the value themselves.
        /// </summary>
        [DispId(245), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCNCexportExecIsEnabled([In] int ws_id);
        /// <summary>
        /// The ws_id comes first and the int yn second. Both are ints, so the order matters.
        /// </summary>
        [DispId(246), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportExecSpeedprofileActive([In] int ws_id, [In] int yn);
        /// <summary>
        /// Int getter paired with SetCNCexportExecSpeedprofileActive.
        /// </summary>
        [DispId(247), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCNCexportExecSpeedprofileActive([In] int ws_id);
        /// <summary>
        /// Takes a filename and a ws_id. ReadMax5APTclfile above takes a filename and a tool number
        /// instead.
        /// </summary>
        [DispId(248), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ReplaceMax5APTclfile([In, MarshalAs(UnmanagedType.BStr)] string filename, [In] int ws_id);
        /// <summary>
        /// Int getter paired with ExecutableWorkpieceFixture just below.
        /// </summary>
        [DispId(249), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetExecutableWorkpieceFixture([In] int ex_id);
        /// <summary>
        /// Same int-plus-string shape as the other ExecutableWorkpiece setters.
        /// </summary>
        [DispId(250), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableWorkpieceFixture([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Members ending in Reuse... take two ints, ws_id then wp_id, instead of a file name, and
        /// return nothing.
        /// </summary>
        [DispId(251), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableWorkpieceReuseAsIs([In] int ws_id, [In] int wp_id);
        /// <summary>
        /// Same two-int layout as ExecutableWorkpieceReuseAsIs.
        /// </summary>
        [DispId(252), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableWorkpieceReuseToBe([In] int ws_id, [In] int wp_id);
        /// <summary>
        /// Same two-int layout, under DispId 253.
        /// </summary>
        [DispId(253), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableWorkpieceReuseRemoval([In] int ws_id, [In] int wp_id);
        /// <summary>
        /// Same two-int layout, under DispId 254.
        /// </summary>
        [DispId(254), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableWorkpieceReuseFixture([In] int ws_id, [In] int wp_id);
        /// <summary>
        /// Export by file name with no result.
        /// </summary>
        [DispId(255), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExportAP238CC1([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Same signature as SaveAsModules, under DispId 256.
        /// </summary>
        [DispId(256), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SaveFastAsModules([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Same signature as SaveAsP21, under DispId 257.
        /// </summary>
        [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SaveFastAsP21([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Same parameter list as ArcXYPlane. Only the member and its DispId differ.
        /// </summary>
        [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ArcYZPlane([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double new_x, [In] double new_y, [In] double new_z, [In] double cx, [In] double cy, [In] double cz, [In] double radius, [In] int ccw);
        /// <summary>
        /// Same parameter list as ArcXYPlane and ArcYZPlane.
        /// </summary>
        [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ArcZXPlane([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double new_x, [In] double new_y, [In] double new_z, [In] double cx, [In] double cy, [In] double cz, [In] double radius, [In] int ccw);

        /// <summary>
        /// Method ArcGeneralPlane - implementing [Member 260 on interface IAptStepMaker]
        /// </summary>
        [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ArcGeneralPlane([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double new_x, [In] double new_y, [In] double new_z, [In] double cx, [In] double cy, [In] double cz, [In] double ci, [In] double cj, [In] double ck, [In] double ca, [In] double cb, [In] double cc, [In] double radius, [In] int ccw);
        /// <summary>
        /// Circle members drop the end point of the Arc members: a label, centre cx, cy, cz, a
        /// radius and an int ccw.
        /// </summary>
        [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CircleXYPlane([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double cx, [In] double cy, [In] double cz, [In] double radius, [In] int ccw);
        /// <summary>
        /// Same parameter list as CircleXYPlane.
        /// </summary>
        [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CircleYZPlane([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double cx, [In] double cy, [In] double cz, [In] double radius, [In] int ccw);
        /// <summary>
        /// Same parameter list as CircleXYPlane.
        /// </summary>
        [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CircleZXPlane([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double cx, [In] double cy, [In] double cz, [In] double radius, [In] int ccw);

        /// <summary>
        /// Method CircleGeneralPlane - implementing [Member 264 on interface IAptStepMaker]
        /// </summary>
        [DispId(264), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CircleGeneralPlane([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double cx, [In] double cy, [In] double cz, [In] double ci, [In] double cj, [In] double ck, [In] double ca, [In] double cb, [In] double cc, [In] double radius, [In] int ccw);
        /// <summary>
        /// No arguments and no result.
        /// </summary>
        [DispId(265), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void EmptyOperation();
        /// <summary>
        /// Six out doubles followed by six out ints. The parameters Left and Right share names with
        /// the Left and Right methods above, which only matters for named arguments. Callers need
        /// not initialize any of the twelve.
        /// </summary>
        [DispId(266), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void EstimateDepths([In] int wp_or_sh_id, out double top, out double bot, out double front, out double back, out double Left, out double Right, out int top_id, out int bot_id, out int front_id, out int back_id, out int left_id, out int right_id);
        /// <summary>
        /// The file name has no [In] attribute, but a by-value string is in-only by default, so the
        /// marshaling is the same as elsewhere.
        /// </summary>
        [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExternalOperation([MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Identical parameter types and order to GoToXYZ_IJK_ABC. Only the DispId and member
        /// differ.
        /// </summary>
        [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GoToXYZ_IJK_REF_ABC([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// Same types and order as ArcABC, with the end point named x, y, z.
        /// </summary>
        [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ArcRefABC([In, MarshalAs(UnmanagedType.BStr)] string label, [In] double x, [In] double y, [In] double z, [In] double cx, [In] double cy, [In] double cz, [In] double radius, [In] int ccw, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// Six out doubles, sa, sb, sc then rda, rdb, rdc, copied back after a successful call.
        /// </summary>
        [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GetCurrentNormals(out double sa, out double sb, out double sc, out double rda, out double rdb, out double rdc);
        /// <summary>
        /// LoadTool with an added double length after the int tool number.
        /// </summary>
        [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void LoadToolWithLength([In] int tool_number, [In] double length);
        /// <summary>
        /// Two ints, tl_id then flts. Swapping them compiles.
        /// </summary>
        [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportActualFlutes([In] int tl_id, [In] int flts);
        /// <summary>
        /// Int getter paired with SetCNCexportActualFlutes.
        /// </summary>
        [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetCNCexportActualFlutes([In] int tl_id);
        /// <summary>
        /// Another int yn flag, passed unchanged.
        /// </summary>
        [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportToolOpts([In] int yn);
        /// <summary>
        /// Three ints, exe_id, index and plan_id, and no result.
        /// </summary>
        [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ExecutableMoveAfter([In] int exe_id, [In] int index, [In] int plan_id);
        /// <summary>
        /// plan_id followed by the nine doubles in x, y, z, i, j, k, a, b, c order.
        /// WorkplanSetupPut and WorkplanSetupGet just below use the same layout.
        /// </summary>
        [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkplanSetup([In] int plan_id, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// Takes only the plan_id and returns nothing.
        /// </summary>
        [DispId(277), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkplanSetupDelete([In] int plan_id);
        /// <summary>
        /// Same inputs as WorkplanSetup, under DispId 278.
        /// </summary>
        [DispId(278), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkplanSetupPut([In] int plan_id, [In] double x, [In] double y, [In] double z, [In] double i, [In] double j, [In] double k, [In] double a, [In] double b, [In] double c);
        /// <summary>
        /// Out counterpart of WorkplanSetupPut. The nine doubles are written by the server and
        /// copied back.
        /// </summary>
        [DispId(279), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void WorkplanSetupGet([In] int plan_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);
        /// <summary>
        /// Parameterless int getter.
        /// </summary>
        [DispId(280), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int UsingFrenchUnits();
        /// <summary>
        /// Parameterless int getter, like UsingFrenchUnits.
        /// </summary>
        [DispId(281), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int UsingEnglishUnits();
        /// <summary>
        /// The level is a raw int with no range check.
        /// </summary>
        [DispId(282), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetCNCexportComments([In] int level);
        /// <summary>
        /// Takes wp_id and returns an int. WorkplanFromSelective just below goes the other way,
        /// from a sel_id.
        /// </summary>
        [DispId(283), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int WorkplanToSelective([In] int wp_id);
        /// <summary>
        /// Int in, int out, counterpart of WorkplanToSelective.
        /// </summary>
        [DispId(284), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int WorkplanFromSelective([In] int sel_id);
        /// <summary>
        /// ws_id plus file name, no result.
        /// </summary>
        [DispId(285), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ImportWorkingstepPaths([In] int ws_id, [In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// File name, three int ids (wp_id, ws_id, tp_id) and a double d. SaveAsP21WithSTRL,
        /// STRLCapture and SetNameCreateSTRL below take the same four trailing values in the same
        /// order.
        /// </summary>
        [DispId(286), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SaveAsModulesWithSTRL([In, MarshalAs(UnmanagedType.BStr)] string filename, [In] int wp_id, [In] int ws_id, [In] int tp_id, [In] double d);
        /// <summary>
        /// Same trailing wp_id, ws_id, tp_id, d values as SaveAsModulesWithSTRL.
        /// </summary>
        [DispId(287), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SaveAsP21WithSTRL([In, MarshalAs(UnmanagedType.BStr)] string file_name, [In] int wp_id, [In] int ws_id, [In] int tp_id, [In] double d);
        /// <summary>
        /// Attaches the strl string to an int entity id. The string is passed as given.
        /// </summary>
        [DispId(288), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SetNameSTRL([In] int ent_id, [In, MarshalAs(UnmanagedType.BStr)] string strl);
        /// <summary>
        /// Returns a string for an entity id, using the same BSTR-to-string conversion as
        /// SetNameGet.
        /// </summary>
        [DispId(289), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SetNameGetSTRL([In] int ent_id);
        /// <summary>
        /// Returns an int for an entity id. The caller interprets the value.
        /// </summary>
        [DispId(290), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int SetNameHasSTRL([In] int ent_id);
        /// <summary>
        /// Takes the same four values as SaveAsModulesWithSTRL, without a file name, and returns an
        /// int.
        /// </summary>
        [DispId(291), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int STRLCapture([In] int wp_id, [In] int ws_id, [In] int tp_id, [In] double d);
        /// <summary>
        /// Returns an int and writes the same four values back as out parameters: wp_id, ws_id,
        /// tp_id, d. The caller need not initialize them.
        /// </summary>
        [DispId(292), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int STRLRestore(out int wp_id, out int ws_id, out int tp_id, out double d);
        /// <summary>
        /// Int-in, int-out, like SetNameHasSTRL.
        /// </summary>
        [DispId(293), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int SetNameHitSTRL([In] int ent_id);
        /// <summary>
        /// Same int-in, int-out shape as SetNameHitSTRL.
        /// </summary>
        [DispId(294), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int SetNameCheckSTRL([In] int ent_id);
        /// <summary>
        /// Takes the STRLCapture inputs and returns a string instead of an int. The marshaler frees
        /// the native BSTR.
        /// </summary>
        [DispId(295), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SetNameCreateSTRL([In] int wp_id, [In] int ws_id, [In] int tp_id, [In] double d);
        /// <summary>
        /// Takes an strl string and returns an int. OpenUsingSTRL just below takes the same string
        /// and returns nothing.
        /// </summary>
        [DispId(296), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int OpenCheckSTRL([In, MarshalAs(UnmanagedType.BStr)] string strl);
        /// <summary>
        /// Same string input as OpenCheckSTRL, with no result.
        /// </summary>
        [DispId(297), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void OpenUsingSTRL([In, MarshalAs(UnmanagedType.BStr)] string strl);
        /// <summary>
        /// Returns an int and also writes one int through out asis_id.
        /// </summary>
        [DispId(298), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int ImportWorkpiecesFromSTRL([In] int exe_id, out int asis_id);
        /// <summary>
        /// Opens by file name, like Open224 and Open238.
        /// </summary>
        [DispId(299), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void OpenSTEP([In, MarshalAs(UnmanagedType.BStr)] string file_name);
        /// <summary>
        /// Takes a ws_id and returns an int.
        /// </summary>
        [DispId(300), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int ImportWorkingstepOperationFromSTRL([In] int ws_id);

        // Members the program calls that the imported declarations left out.
        [DispId(0x200), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetWorkpieceExecutableCount([In] int wp_id);
        /// <summary>
        /// 0x201 is 517, next after GetWorkpieceExecutableCount at 0x200, which is 512. The same
        /// interop attributes apply as to the members above.
        /// </summary>
        [DispId(0x201), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int ImportToolParametersFromSTRL([In] int ws_id);
        /// <summary>
        /// Parameterless int getter at 0x202, which is 518.
        /// </summary>
        [DispId(0x202), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int URLHas();
        /// <summary>
        /// The return attribute shares the line with the declaration, but it still marks the
        /// returned BSTR for conversion to a .NET string.
        /// </summary>
        [DispId(0x203), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)] public virtual extern string URLGet();
        /// <summary>
        /// Takes one tl_id and returns nothing. DispId 0x204 is 520.
        /// </summary>
        [DispId(0x204), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DeleteToolParameters([In] int tl_id);
        /// <summary>
        /// Parameterless int-returning member at 0x205, which is 521.
        /// </summary>
        [DispId(0x205), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int CompressTechnology();
    }
}
