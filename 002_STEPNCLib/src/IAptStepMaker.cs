/*
 * Declares the managed view of a dual COM automation interface, so .NET code can drive a native
 * object through early-bound calls; no member has a managed body. Casting a COM object to this
 * type makes the runtime query it for the interface GUID, and that cast throws if the object does
 * not support it. Each call marshals its arguments by value as 32-bit ints, 64-bit doubles or BSTR
 * strings, or passes pointers for out parameters. It then reaches the native method through its
 * vtable slot and turns a failing HRESULT into an exception. A managed return value maps to a
 * trailing native [out, retval] pointer. Many members take or return plain int ids, and every
 * member whose name ends in After takes an index followed by a plan or workplan id as its last two
 * parameters.
 */
namespace STEPNCLib {
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    /// <summary>
    /// The interface is imported from a registered COM type library, so there is no managed
    /// implementation and instances come from the COM object that exposes it. Because it is dual,
    /// the runtime binds calls through the vtable, and the order of the members below must match
    /// the slot order in the type library. Inserting, removing or reordering a member shifts every
    /// later slot, and later calls then reach the wrong native method with no compile-time error.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("5581A81A-574F-4A84-BAB0-AFB0F05921AD")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IAptStepMaker {

        /// <summary>
        /// Each DispId must equal the dispatch id in the type library. The numbers are not
        /// contiguous, so a new member cannot be given "the next number" without checking the
        /// library. PreserveSig is not set, so a failing HRESULT from any member surfaces as an
        /// exception rather than a return code.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void NewProject([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string project_name);

        /// <summary>
        /// Takes no arguments, so the native method receives only the interface pointer and returns
        /// an HRESULT, which the runtime checks after the call. Counting from zero, this is vtable
        /// slot 8. IUnknown's three methods and IDispatch's four fill slots 0 to 6, and NewProject
        /// takes slot 7.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void Reset();

        /// <summary>
        /// The tool_mode integer is passed through unchanged. Its accepted values are defined only
        /// by the native library.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void SecondProject([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename, [System.Runtime.InteropServices.InAttribute()] int tool_mode);

        /// <summary>
        /// The filename string is copied into a newly allocated BSTR for the duration of the call
        /// and freed by the marshaler afterwards, so the callee does not own that pointer. A null
        /// managed string reaches the native side as a null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void Workpiece([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);

        /// <summary>
        /// Has the same single-BSTR shape as Workpiece and sits in the next slot. Swapping the two
        /// declarations would send each call to the other native method with no compile-time or
        /// marshaling error.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void Rawpiece([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);

        /// <summary>
        /// partname crosses as a BSTR, which carries length-prefixed UTF-16 text, so characters
        /// outside ASCII reach the native side unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void PartNo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string partname);

        /// <summary>
        /// Has no arguments and no result, so the only outcome the managed caller can observe is
        /// whether the call throws from a failing HRESULT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        void Inches();

        /// <summary>
        /// Sits directly after Inches and has an identical empty signature. If the two were
        /// reordered, the marshaler would notice nothing and each name would silently call the
        /// other native method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        void Millimeters();

        /// <summary>
        /// Six doubles travel by value in the order i, j, k, a, b, c. Swapping the parameter order
        /// here does not change what the native side reads, so the values would land on the wrong
        /// axes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        void SetDirection([System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Three doubles are passed by value as 64-bit IEEE values in x, y, z order. There is no
        /// range check on the managed side, so NaN or infinity reach the native method as given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        void SetLocation([System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z);

        /// <summary>
        /// Passes one double. The declaration puts no limit on its sign or size, so zero or a
        /// negative value is forwarded unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        void ClearancePlane([System.Runtime.InteropServices.InAttribute()] double z_coordinate);

        /// <summary>
        /// This is the void counterpart of NestWorkplanAfter. It takes only the name, while the
        /// After form adds an index and a workplan id and returns an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        void NestWorkplan([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string plan_name);

        /// <summary>
        /// The int result and the index and wp_id arguments are native handles or positions. They
        /// are not validated on the managed side before the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        int NestWorkplanAfter([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string plan_name, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int wp_id);

        /// <summary>
        /// Takes one BSTR label and returns nothing. WorkingstepAfter below takes the same first
        /// argument plus an index and a plan id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        void Workingstep([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label);

        /// <summary>
        /// The int result travels through a trailing [out, retval] pointer in the native signature
        /// while the runtime consumes the HRESULT, so the caller sees the value as an ordinary
        /// return.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        int WorkingstepAfter([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// Has an empty signature. PreserveSig is off, so a failing HRESULT becomes an exception
        /// and code after the call does not run.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        void EndWorkplan();

        /// <summary>
        /// speed is a by-value double. GetCurrentSpeed further down returns a double from its own
        /// slot, and nothing on the managed side links the two calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        void SpindleSpeed([System.Runtime.InteropServices.InAttribute()] double speed);

        /// <summary>
        /// This parameter is also named speed. Under vtable binding, parameter names do not cross
        /// the COM boundary, so only its position and its double type matter to the native method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        void Feedrate([System.Runtime.InteropServices.InAttribute()] double speed);

        /// <summary>
        /// A parameterless call through the vtable. No arguments are marshaled, so the only
        /// managed-side work is the HRESULT check after return.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        void Rapid();

        /// <summary>
        /// CoolantOn, CoolantOff and, further down, CoolantMist are separate slots with the same
        /// empty signature. Each name must stay at the position the type library assigns to it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        void CoolantOn();

        /// <summary>
        /// Mirrors CoolantOn with the same empty shape. A swap of the pair would not fail at run
        /// time; it would call the opposite native method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        void CoolantOff();

        /// <summary>
        /// The on and off forms are two distinct native methods rather than one method taking a
        /// flag, so each has its own slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        void MultaxOn();

        /// <summary>
        /// Follows MultaxOn in slot order and differs from its partner only by position, not by
        /// signature.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        void MultaxOff();

        /// <summary>
        /// Takes no parameters. CenterOn is declared in the following slot with the same empty
        /// signature.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        void ContactOn();

        /// <summary>
        /// Shares an empty signature with ContactOn in the slot before it. The runtime cannot tell
        /// them apart by shape, so declaration order alone decides which native method runs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        void CenterOn();

        /// <summary>
        /// Takes and returns nothing. A failure surfaces as an exception chosen from the HRESULT,
        /// such as COMException or a mapped type like OutOfMemoryException.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        void Left();

        /// <summary>
        /// Declared after Left with the same empty signature, so reordering the two would silently
        /// exchange their native targets.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        void Right();

        /// <summary>
        /// The parameter named unused still occupies a stack position. It must stay in the
        /// signature, or every following argument shifts by one.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        void DefineTool([System.Runtime.InteropServices.InAttribute()] double tool_diameter, [System.Runtime.InteropServices.InAttribute()] double tool_radius, [System.Runtime.InteropServices.InAttribute()] double horizontal_distance, [System.Runtime.InteropServices.InAttribute()] double vertical_distance, [System.Runtime.InteropServices.InAttribute()] double unused, [System.Runtime.InteropServices.InAttribute()] double angle, [System.Runtime.InteropServices.InAttribute()] double height);

        /// <summary>
        /// The int result comes back through the retval pointer with no boolean conversion, so the
        /// caller decides how to read zero and nonzero values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        int IsToolDefined([System.Runtime.InteropServices.InAttribute()] int tool_number);

        /// <summary>
        /// Both ids are strings here, old_id then new_id, each marshaled as its own BSTR. Because
        /// the types match, passing them in reverse order still compiles.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        void SetToolNumber([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string old_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string new_id);

        /// <summary>
        /// Unlike SetToolNumber, this member takes the tool as an int, passed as a 32-bit signed
        /// value with no conversion to the string form other members use.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        void LoadTool([System.Runtime.InteropServices.InAttribute()] int tool_number);

        /// <summary>
        /// selctl_number is passed by value as a 32-bit signed int. Negative values are not
        /// rejected on the managed side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        void SELCTLTool([System.Runtime.InteropServices.InAttribute()] int selctl_number);

        /// <summary>
        /// The label BSTR comes first, then x, y and z as doubles. The GoToXYZ variants below keep
        /// this leading order and append further doubles.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        void GoToXYZ([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z);

        /// <summary>
        /// Extends GoToXYZ with i, j, k after the position. The triple is not normalized on the
        /// managed side, so a zero vector is forwarded as given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        void GoToXYZ_IJK([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k);

        /// <summary>
        /// Has the same seven parameters of the same types as GoToXYZ_IJK: label, x, y, z, then a,
        /// b, c. Passing direction components where angles are expected compiles and marshals
        /// without error.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        void GoToXYZ_ABC([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Takes a label, then nine doubles in x, y, z, i, j, k, a, b, c order. GoToXYZ_IJK_REF_ABC
        /// further down has an identical signature in a different slot, so only position keeps them
        /// apart.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        void GoToXYZ_IJK_ABC([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Takes the end point as new_x, new_y, new_z, then the centre cx, cy, cz, then the radius,
        /// then an int ccw last. ccw is a 32-bit int, so the matching native parameter must be an
        /// integer type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        void ArcXYPlane([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double new_x, [System.Runtime.InteropServices.InAttribute()] double new_y, [System.Runtime.InteropServices.InAttribute()] double new_z, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw);

        /// <summary>
        /// The first nine parameters match ArcXYPlane, and a, b, c follow ccw, so one int sits
        /// between two runs of doubles. Moving ccw would change where the native code reads each of
        /// the last four values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(43)]
        void ArcABC([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double new_x, [System.Runtime.InteropServices.InAttribute()] double new_y, [System.Runtime.InteropServices.InAttribute()] double new_z, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Takes no arguments. Slot numbers are counted purely by position, so the order from
        /// ArcABC through CutterDiameterCompensationAssignment must be kept even though these
        /// signatures all differ.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(44)]
        void Connector();

        /// <summary>
        /// A single by-value double. The callee receives a copy and cannot change the caller's
        /// variable.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(48)]
        void CutterDiameterCompensationAssignment([System.Runtime.InteropServices.InAttribute()] double value);

        /// <summary>
        /// Two BSTRs, label then message, each allocated and freed by the marshaler around the
        /// call. PPrintAfter keeps these two at the front and adds index and plan_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(50)]
        void PPrint([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string message);

        /// <summary>
        /// Forwards one double unchanged. Zero and negative values are not filtered before the
        /// call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(51)]
        void SetMaximumDeviation([System.Runtime.InteropServices.InAttribute()] double value);

        /// <summary>
        /// Takes a BSTR, an int and another BSTR in that order. The int between the two strings is
        /// a 32-bit value, so its position must match an integer parameter in the native signature.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(52)]
        void NewProjectWithCCandWP([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string project_name, [System.Runtime.InteropServices.InAttribute()] int conformance_class, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string top_workplan_name);

        /// <summary>
        /// Takes no input and returns an int through the native [out, retval] pointer. Most
        /// GetCurrent members share this shape; GetCurrentFeed and GetCurrentSpeed return double,
        /// and GetCurrentLocation and GetCurrentNormals use out parameters instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(53)]
        int GetCurrentWorkingstep();

        /// <summary>
        /// Returns an int and takes no arguments. Nothing is cached on the managed side, so each
        /// call asks the native object again.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(54)]
        int GetCurrentWorkplan();

        /// <summary>
        /// Has the same int-returning, argument-free shape as its neighbours. Because the shapes
        /// are identical, only declaration order keeps each name bound to its own native method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(56)]
        int GetCurrentToolpath();

        /// <summary>
        /// Returns an int. If the native call fails, the exception is thrown before any value is
        /// returned, so the caller never receives a result from a failed call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(57)]
        int GetCurrentTech();

        /// <summary>
        /// An int result with no parameters, written into the retval pointer the runtime supplies
        /// and read after the HRESULT check.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(58)]
        int GetCurrentFunction();

        /// <summary>
        /// file_name is handed over as a BSTR. The managed side does no path validation, so a
        /// relative path is forwarded exactly as given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(59)]
        void SaveAsModules([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Has the same single-BSTR shape as SaveAsModules in the adjacent slot. The marshaler
        /// cannot tell them apart, so their order must follow the type library.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(60)]
        void SaveAsP21([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Takes only a label BSTR. GoHomeAfter adds an index and plan_id and returns an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(62)]
        void GoHome([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label);

        /// <summary>
        /// Takes a single BSTR label. OptionalStop and StopAfter further down also take a leading
        /// label.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(63)]
        void Stop([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label);

        /// <summary>
        /// Unlike its neighbours, this member has no InAttribute on its parameters. For by-value
        /// doubles and a by-value string, marshaling is in-only by default, so the behaviour is the
        /// same.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(64)]
        void DefineTool2(double tool_diameter, double tool_radius, double horizontal_distance, double vertical_distance, double unused, double angle, double height, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string identifier);

        /// <summary>
        /// This third coolant slot is declared far from CoolantOn and CoolantOff because slot order
        /// follows the type library rather than related names.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(65)]
        void CoolantMist();

        /// <summary>
        /// Takes no arguments. The call does not release the runtime callable wrapper, so the COM
        /// object stays referenced until the wrapper is released or collected.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(66)]
        void Shutdown();

        /// <summary>
        /// One by-value double, the same shape as ClearancePlane, so the two are distinguished only
        /// by slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(68)]
        void RetractPlane([System.Runtime.InteropServices.InAttribute()] double z_value);

        /// <summary>
        /// The BSTR filename is marshaled like the Workpiece and Rawpiece arguments.
        /// GetCurrentFixture and DeleteFixture are separate slots further down.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(69)]
        void Fixture([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);

        /// <summary>
        /// Returns an int read from the native retval pointer. No arguments are sent.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(70)]
        int GetCurrentProject();

        /// <summary>
        /// Returns an int. Members such as PutWorkpiecePlacement take a wp_id of the same plain int
        /// type, and no managed wrapper type keeps different kinds of id apart.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(71)]
        int GetCurrentWorkpiece();

        /// <summary>
        /// Returns an int. RawpieceOfWorkpiece later takes rp_id and wp_id as two plain ints, so
        /// the compiler cannot catch a swapped pair.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(72)]
        int GetCurrentRawpiece();

        /// <summary>
        /// An argument-free int getter. Each call crosses into the native object, so reading it in
        /// a loop repeats the marshaling cost every time.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(76)]
        int GetCurrentFixture();

        /// <summary>
        /// Takes two BSTRs, file_name first and tool_identifier second. ExportToolGeometry takes
        /// the same two types in the opposite order, so copying a call between them needs the
        /// arguments swapped.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(80)]
        void ToolGeometry([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tool_identifier);

        /// <summary>
        /// The nme string goes in as a BSTR and an int comes back through the retval pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(81)]
        int GetToolShapeID([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nme);

        /// <summary>
        /// Here tool_number is a string, unlike the int tool_number of LoadTool and IsToolDefined.
        /// Both parameters are BSTRs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(82)]
        void SetToolIdentifier([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tool_number, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string identifier);

        /// <summary>
        /// A returned BStr is copied into a managed string, and the marshaler frees the native
        /// BSTR. Callers get an ordinary string and must not free anything themselves.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(85)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetToolGeometryTag([System.Runtime.InteropServices.InAttribute()] int pd_id);

        /// <summary>
        /// This is one of several single-BSTR export members with identical signatures. Each must
        /// stay at its own slot, since the marshaler treats them all the same.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(86)]
        void ExportAsSiemens([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Same shape as ExportAsSiemens in the next slot. The file name is forwarded as given,
        /// with no check on extension or existence.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(87)]
        void ExportAsFanuc([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Takes three doubles x, y, z. FirstPathStartAxis in the next slot also takes three
        /// doubles, so a call routed to the wrong one would still marshal without error.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(88)]
        void FirstPathStartPoint([System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z);

        /// <summary>
        /// i, j, k are by-value doubles. The managed side does not check that they form a unit
        /// vector.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(89)]
        void FirstPathStartAxis([System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k);

        /// <summary>
        /// Takes an int wp_id followed by nine by-value doubles in x, y, z, i, j, k, a, b, c order.
        /// This is the same order GetWorkpiecePlacement fills through its out parameters, so values
        /// read there can be passed back positionally.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(91)]
        void PutWorkpiecePlacement([System.Runtime.InteropServices.InAttribute()] int wp_id, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Each out double is written by the callee. The managed values are assigned only after the
        /// call returns successfully.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(92)]
        void GetWorkpiecePlacement([System.Runtime.InteropServices.InAttribute()] int wp_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);

        /// <summary>
        /// Takes x, y, z as three by-value doubles and returns nothing, so any effect can only be
        /// read back through other members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(97)]
        void MoveAllPartGeometry([System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z);

        /// <summary>
        /// One BSTR file_name, the same shape as Workpiece and Rawpiece, in its own slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(98)]
        void WorkpieceAndRawpiece([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Open238, OpenSTEP and Open224andMakeWorkingSteps further down share this exact
        /// single-BSTR shape, so each binds to its native method by slot alone.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(99)]
        void Open224([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// UnmanagedType.Struct on an object maps to a VARIANT. The managed type the caller
        /// receives, such as a boxed value or an array, depends on the VARIANT type the native side
        /// fills in.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(108)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetWorkpiecePlacementM2([System.Runtime.InteropServices.InAttribute()] int wp_id);

        /// <summary>
        /// The object argument is converted to a VARIANT according to its runtime type. Passing a
        /// different managed type changes the VARIANT type the native code sees.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(109)]
        void PutWorkpiecePlacementM2([System.Runtime.InteropServices.InAttribute()] int wp_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object pvar);

        /// <summary>
        /// Takes an int wp_id, then a BSTR file_name. The int comes first here, so a call with the
        /// arguments reversed fails to compile.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(134)]
        void ExportWorkpiece([System.Runtime.InteropServices.InAttribute()] int wp_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Returns a double through an [out, retval] double pointer. Changing the declared return
        /// type to float or int would make the runtime read the wrong width from that pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(136)]
        double GetCurrentFeed();

        /// <summary>
        /// The double return sits in the slot after GetCurrentFeed. Both have the same shape, so
        /// their order must follow the type library.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(137)]
        double GetCurrentSpeed();

        /// <summary>
        /// Six out doubles in x, y, z, i, j, k order, each backed by a pointer the runtime passes
        /// to the native method. There is no a, b, c triple here, unlike the nine-value placement
        /// getters.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(138)]
        void GetCurrentLocation(out double x, out double y, out double z, out double i, out double j, out double k);

        /// <summary>
        /// The single BSTR file_name is forwarded unchanged. The marshaler frees the temporary BSTR
        /// after the call, whether the call succeeds or throws.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(140)]
        void ExportAll([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Takes a BSTR filename. ReadUgsAPTclfile, ReadProeAPTclfile and ReadCatiaAptPlateClfile
        /// have the same signature, so only the slot selects which native method runs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(141)]
        void ReadCatiaAPTclfile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);

        /// <summary>
        /// A BSTR file_name, then an int number. The int is a separate 32-bit argument after the
        /// string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(142)]
        void GeometryForToolNumber([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name, [System.Runtime.InteropServices.InAttribute()] int number);

        /// <summary>
        /// Same single-BSTR shape as Open224. The marshaler converts the argument identically for
        /// both, and only the slot differs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(143)]
        void Open238([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// The argument order is tool_identifier then file_name, the reverse of ToolGeometry. Both
        /// are BSTRs, so swapped arguments compile without complaint.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(144)]
        void ExportToolGeometry([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tool_identifier, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// A single BSTR in the slot after ExportToolGeometry, sharing its shape with the other
        /// clfile members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(145)]
        void ReadUgsAPTclfile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);

        /// <summary>
        /// Another single-BSTR member that returns nothing, so success shows only as the absence of
        /// an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(146)]
        void ReadProeAPTclfile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);

        /// <summary>
        /// An empty signature, distinct from Inches higher up. The two occupy separate slots and
        /// separate dispatch ids, 147 here against 10.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(147)]
        void DefaultToInches();

        /// <summary>
        /// An empty signature next to DefaultToInches. As with Inches and Millimeters, a swap of
        /// this pair would go unnoticed by the marshaler.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(148)]
        void DefaultToMillimeters();

        /// <summary>
        /// Takes and returns nothing. The call returns only after the native method does, so the
        /// caller resumes after its work completes or fails.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(149)]
        void Clean();

        /// <summary>
        /// Same BSTR-only signature as Open224, but with a different dispatch id, 150 against 99,
        /// and a later slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(150)]
        void Open224andMakeWorkingSteps([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Returns an int with no arguments, unlike GetWorkpieceShapeCount, which needs a wp_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(151)]
        int GetWorkpieceProbeCount();

        /// <summary>
        /// A single-BSTR export member. Its position between GetWorkpieceProbeCount and
        /// ExportAsMDSI fixes its slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(153)]
        void ExportAsOkuma([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Same shape as ExportAsOkuma, so the two are told apart only by declaration order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(154)]
        void ExportAsMDSI([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Takes no arguments. SetModeTurn is the next slot, with the same empty signature.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(155)]
        void SetModeMill();

        /// <summary>
        /// Paired with SetModeMill. Both are distinct native methods, and the runtime checks the
        /// HRESULT of each call separately.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(156)]
        void SetModeTurn();

        /// <summary>
        /// The unit is passed as a BSTR, not as an enum or int, and the managed side does not
        /// restrict which strings are sent.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(157)]
        void FeedrateUnit([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string unit);

        /// <summary>
        /// Takes a string-valued unit like FeedrateUnit, in the following slot. If the native
        /// method returns a failing HRESULT for a value, the call throws.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(158)]
        void SpindleSpeedUnit([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string unit);

        /// <summary>
        /// Two doubles, value then max. Their types match, so exchanging them at a call site still
        /// compiles.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(159)]
        void FeedrateCSS([System.Runtime.InteropServices.InAttribute()] double value, [System.Runtime.InteropServices.InAttribute()] double max);

        /// <summary>
        /// Takes only a BSTR label. OptionalStopAfter appends index and plan_id and returns an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(160)]
        void OptionalStop([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label);

        /// <summary>
        /// Takes a single BSTR file name. ImportFanuc and ImportSiemens share this signature in
        /// other slots.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(161)]
        void ImportHaas([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Same BSTR shape as ImportHaas, in the next slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(162)]
        void ImportFanuc([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// A single-BSTR export slot. Its vtable position depends on every member declared above
        /// it, so any insertion above shifts it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(163)]
        void ExportAsHaas([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Takes one file name as a BSTR and returns nothing. A problem inside the native method is
        /// visible to the caller only through the HRESULT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(164)]
        void RunConfiguration([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Returns an int. It is declared much later than the other GetCurrent getters and must
        /// stay at this position.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(165)]
        int GetCurrentTool();

        /// <summary>
        /// new_unit is a BSTR. This is the first of the SetCNCexport members; most of them take
        /// ints, but this one takes a string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(166)]
        void SetCNCexportUnits([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string new_unit);

        /// <summary>
        /// offset_register travels as a 32-bit int with no range check on the managed side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(167)]
        void SetCNCexportWorkoffset([System.Runtime.InteropServices.InAttribute()] int offset_register);

        /// <summary>
        /// num_digits is passed as given; zero or negative values are not rejected before the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(168)]
        void SetCNCexportNumberOfDigits([System.Runtime.InteropServices.InAttribute()] int num_digits);

        /// <summary>
        /// yn is a plain int, so a bool must be converted by the caller before it can be passed.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(169)]
        void SetCNCexportInsertStopAfterWorkingstep([System.Runtime.InteropServices.InAttribute()] int yn);

        /// <summary>
        /// The id is a BSTR rather than an int, so leading zeros or letters are kept exactly as
        /// written.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(170)]
        void SetCNCexportProgramId([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string id);

        /// <summary>
        /// This setter returns an int while its Off counterpart returns nothing. That signature
        /// difference is part of the vtable contract and must be kept.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(171)]
        int SetCNCexportMatrixOn();

        /// <summary>
        /// The void partner of SetCNCexportMatrixOn, with an empty signature. It is declared after
        /// the On member and must stay there.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(172)]
        void SetCNCexportMatrixOff();

        /// <summary>
        /// Integer yes/no flags are passed as plain int. No boolean conversion happens here, so any
        /// nonzero value reaches the native side as given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(173)]
        void SetCNCexportUsingTCP([System.Runtime.InteropServices.InAttribute()] int yn);

        /// <summary>
        /// Takes an int yn flag, the same shape as SetCNCexportUsingTCP in the slot before it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(174)]
        void SetCNCexportUsingBlocknumbers([System.Runtime.InteropServices.InAttribute()] int yn);

        /// <summary>
        /// An empty signature. SetToolAutoNumberOff follows with the same shape, so only slot order
        /// separates them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(175)]
        void SetToolAutoNumberOn();

        /// <summary>
        /// Mirrors SetToolAutoNumberOn. Reordering the pair would silently invert which native
        /// method each name calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(176)]
        void SetToolAutoNumberOff();

        /// <summary>
        /// Takes file_name then style, both BSTRs. style is forwarded as given, with no check
        /// against any fixed set of values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(177)]
        void ExportCNC([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string style);

        /// <summary>
        /// A single BSTR filename. Despite the similar name, this is a separate slot from
        /// ReadCatiaAPTclfile, with dispatch id 178 against 141.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(178)]
        void ReadCatiaAptPlateClfile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);

        /// <summary>
        /// Takes an int wp_id, then a BSTR sname, and returns an int. WorkplanToSelective later
        /// takes only the int and also returns an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(179)]
        int ConvertWorkplanToSelective([System.Runtime.InteropServices.InAttribute()] int wp_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sname);

        /// <summary>
        /// Same BSTR shape as ImportHaas and ImportFanuc, but placed after
        /// ConvertWorkplanToSelective in the slot order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(180)]
        void ImportSiemens([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// A single BSTR file name in its own slot. The marshaler allocates the BSTR before the
        /// call and frees it after.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(181)]
        void ExportAsESAB([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Has the same shape as ExportAsDmisCNC in the next slot, so the order of the two must be
        /// kept.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(182)]
        void ExportAsDmisManual([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// A single-BSTR export member. A null file_name reaches the native method as a null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(183)]
        void ExportAsDmisCNC([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Shares its single-BSTR signature with ExportAsHeidenhainBC directly below. A reorder
        /// would call the other method without error.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(184)]
        void ExportAsHeidenhainAC([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Same shape as ExportAsHeidenhainAC. It returns nothing, so a failed export shows only as
        /// an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(185)]
        void ExportAsHeidenhainBC([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Nine doubles in x, y, z, i, j, k, a, b, c order with no leading id, unlike WorkplanSetup
        /// and PutWorkpiecePlacement, which put an int first.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(186)]
        void SecondProjectTransform([System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Takes a label, index and plan_id and returns an int through the retval pointer. GoHome
        /// keeps the label-only void form.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(187)]
        int GoHomeAfter([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// Same shape as GoHomeAfter: a BSTR label, an int index and an int plan_id, with an int
        /// result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(188)]
        int StopAfter([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// The third member with the label, index, plan_id signature. The three differ only by
        /// slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(189)]
        int OptionalStopAfter([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// The label and message BSTRs come before index and plan_id, which keep the trailing
        /// position every After member uses.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(190)]
        int PPrintAfter([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string message, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// Two BSTRs, label and description, the same shape as PPrint.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(191)]
        void ExtendedNcFunction([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string description);

        /// <summary>
        /// Same shape as PPrintAfter: two strings, then index and plan_id, with an int result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(192)]
        int ExtendedNcFunctionAfter([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string description, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// An empty signature. Its Off partner follows in the next slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(193)]
        void SetDefineArcUsingViaOn();

        /// <summary>
        /// Mirrors SetDefineArcUsingViaOn. The two are separate native methods, not one method with
        /// a flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(194)]
        void SetDefineArcUsingViaOff();

        /// <summary>
        /// directory is a BSTR. The managed side does not check that it names an existing folder.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(195)]
        void LoadISO13399Data([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string directory);

        /// <summary>
        /// Despite its name, out_directory is an in parameter. It is marshaled in only, as a BSTR,
        /// and nothing is written back to the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(196)]
        void SaveISO13399Data([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string out_directory);

        /// <summary>
        /// A plain int yn flag passed as given, with no boolean conversion.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(197)]
        void SetCNCexportTraceability([System.Runtime.InteropServices.InAttribute()] int yn);

        /// <summary>
        /// Same int-flag shape as SetCNCexportTraceability in the slot before it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(198)]
        void SetCNCexportSpeedOverride([System.Runtime.InteropServices.InAttribute()] int yn);

        /// <summary>
        /// An empty signature. SetDebuggingNamesOff follows directly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(199)]
        void SetDebuggingNamesOn();

        /// <summary>
        /// Mirrors SetDebuggingNamesOn. A swap of the pair would go unnoticed at run time.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(200)]
        void SetDebuggingNamesOff();

        /// <summary>
        /// Takes an int wp_id, a BSTR name, then the nine-double placement block, and returns an
        /// int. The name sits between the id and the doubles, not at the end.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        int WorkpieceSecondPlacement([System.Runtime.InteropServices.InAttribute()] int wp_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// rp_id comes before wp_id. Both are plain ints, so reversed arguments compile.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(204)]
        void RawpieceOfWorkpiece([System.Runtime.InteropServices.InAttribute()] int rp_id, [System.Runtime.InteropServices.InAttribute()] int wp_id);

        /// <summary>
        /// An int getter with no arguments, declared far from the other GetCurrent members and
        /// bound to this slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(205)]
        int GetCurrentLastExecutable();

        /// <summary>
        /// A BSTR label, then an int index_value. IndexTableAfter adds two more ints, index and
        /// plan_id, after index_value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(206)]
        void IndexTable([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] int index_value);

        /// <summary>
        /// Four parameters: label, index_value, index, plan_id. index_value and index are adjacent
        /// ints, so swapping them still compiles.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        int IndexTableAfter([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] int index_value, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// Takes an int ws_id and returns nothing. WorkingstepReuseAfter adds index and plan_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(208)]
        void WorkingstepReuse([System.Runtime.InteropServices.InAttribute()] int ws_id);

        /// <summary>
        /// Returns void despite the After suffix, so no int comes back, unlike WorkingstepAfter or
        /// GoHomeAfter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(209)]
        void WorkingstepReuseAfter([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// exe_id is a plain 32-bit int with no managed-side check against zero or negative values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(210)]
        void ExecutableReuse([System.Runtime.InteropServices.InAttribute()] int exe_id);

        /// <summary>
        /// Takes exe_id, index and plan_id and returns nothing, the same shape as
        /// WorkingstepReuseAfter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(211)]
        void ExecutableReuseAfter([System.Runtime.InteropServices.InAttribute()] int exe_id, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// A single int argument in its own slot. The native method alone decides what an unknown
        /// old_plan_id does.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(212)]
        void WorkplanSetupReuse([System.Runtime.InteropServices.InAttribute()] int old_plan_id);

        /// <summary>
        /// A BSTR filename, then an int tool_num. ReplaceMax5APTclfile later has the same types,
        /// but its int is named ws_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(213)]
        void ReadMax5APTclfile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename, [System.Runtime.InteropServices.InAttribute()] int tool_num);

        /// <summary>
        /// Takes an int exe_id and returns nothing. An id from before the call remains a plain int
        /// on the managed side afterward.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(214)]
        void DeleteExecutable([System.Runtime.InteropServices.InAttribute()] int exe_id);

        /// <summary>
        /// The tool is identified by a BSTR string here, not by an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(216)]
        void DeleteToolGeometry([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tool_identifier);

        /// <summary>
        /// Takes no argument, unlike DeleteWorkpiece, which takes a wp_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(217)]
        void DeleteFixture();

        /// <summary>
        /// An empty signature in the slot after DeleteFixture, with the same shape, so order alone
        /// separates them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(218)]
        void DeleteRawpiece();

        /// <summary>
        /// Takes one int wp_id and returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(219)]
        void DeleteWorkpiece([System.Runtime.InteropServices.InAttribute()] int wp_id);

        /// <summary>
        /// A single BSTR export member in its own slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        void ExportAsAPT([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Six doubles, position then direction, with no label or id, unlike the GoToXYZ members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(221)]
        void ProbeOperation([System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k);

        /// <summary>
        /// Takes ent_id, then a BSTR name. SetNameGet and SetNameType in the next slots take the
        /// same int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        void SetName([System.Runtime.InteropServices.InAttribute()] int ent_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string name);

        /// <summary>
        /// A null BSTR from the native side arrives as a null managed string, so callers must
        /// handle null as well as text.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string SetNameGet([System.Runtime.InteropServices.InAttribute()] int ent_id);

        /// <summary>
        /// Same int-in, string-out shape as SetNameGet in the slot before it, so order alone binds
        /// each name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(224)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string SetNameType([System.Runtime.InteropServices.InAttribute()] int ent_id);

        /// <summary>
        /// Takes an int ws_id, then a BSTR file_name. The ToBe, Removal and Fixture variants share
        /// this shape.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(225)]
        void ExecutableWorkpieceAsIs([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Same signature as ExecutableWorkpieceAsIs in the slot before it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        void ExecutableWorkpieceToBe([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// The third member with the ws_id, file_name shape. All of them return nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(227)]
        void ExecutableWorkpieceRemoval([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Takes an int named ex_id, where the matching setter names its int ws_id; both are plain
        /// ints. Returns an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(228)]
        int GetExecutableWorkpieceAsIs([System.Runtime.InteropServices.InAttribute()] int ex_id);

        /// <summary>
        /// Same int-in, int-out shape as GetExecutableWorkpieceAsIs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(229)]
        int GetExecutableWorkpieceToBe([System.Runtime.InteropServices.InAttribute()] int ex_id);

        /// <summary>
        /// Same int-in, int-out shape as the two getters before it, in the next slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(230)]
        int GetExecutableWorkpieceRemoval([System.Runtime.InteropServices.InAttribute()] int ex_id);

        /// <summary>
        /// Takes a wp_id and returns an int through the retval pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(231)]
        int GetWorkpieceShapeCount([System.Runtime.InteropServices.InAttribute()] int wp_id);

        /// <summary>
        /// Takes wp_id, then index. The managed side does not check index against zero or against
        /// the count from GetWorkpieceShapeCount.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(232)]
        int GetWorkpieceShapeNext([System.Runtime.InteropServices.InAttribute()] int wp_id, [System.Runtime.InteropServices.InAttribute()] int index);

        /// <summary>
        /// Takes ws_id here, while the other GetExecutableWorkpiece getters take ex_id; all are
        /// plain ints.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(233)]
        int GetExecutableWorkpieceTool([System.Runtime.InteropServices.InAttribute()] int ws_id);

        /// <summary>
        /// An empty signature. CamModeOff follows with the same shape.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(234)]
        void CamModeOn();

        /// <summary>
        /// Mirrors CamModeOn. Reordering the two would swap their native targets silently.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(235)]
        void CamModeOff();

        /// <summary>
        /// Returns the tool number as a string, although LoadTool takes it as an int, so the caller
        /// handles any conversion.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(236)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetToolNumber([System.Runtime.InteropServices.InAttribute()] int ws_or_tl_id);

        /// <summary>
        /// String in, string out: tool_number goes as a BSTR, and the result comes back as a new
        /// managed string or null.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(237)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetToolIdentifier([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tool_number);

        /// <summary>
        /// Nine doubles in x, y, z, i, j, k, a, b, c order with no id.
        /// WorkingstepToolpathOrientationSet adds a leading ws_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(238)]
        void WorkingstepToolpathOrientation([System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// reuse_ws_id, then in_ws_id, two plain ints whose order the compiler cannot enforce.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(239)]
        void WorkingstepToolpathOrientationReuse([System.Runtime.InteropServices.InAttribute()] int reuse_ws_id, [System.Runtime.InteropServices.InAttribute()] int in_ws_id);

        /// <summary>
        /// Takes one ws_id. WorkingstepOperationReuseAfter adds index and plan_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(240)]
        void WorkingstepOperationReuse([System.Runtime.InteropServices.InAttribute()] int ws_id);

        /// <summary>
        /// Another After member returning void. Like the others, index and plan_id come last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(241)]
        void WorkingstepOperationReuseAfter([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// Adds a leading int ws_id to the nine-double block of WorkingstepToolpathOrientation.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(242)]
        void WorkingstepToolpathOrientationSet([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Takes an int ws_id. SetCNCexportExecDisabled has the same shape in the next slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(243)]
        void SetCNCexportExecEnabled([System.Runtime.InteropServices.InAttribute()] int ws_id);

        /// <summary>
        /// Same shape as SetCNCexportExecEnabled. A swap of the pair would not be caught.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(244)]
        void SetCNCexportExecDisabled([System.Runtime.InteropServices.InAttribute()] int ws_id);

        /// <summary>
        /// Takes a ws_id and returns an int, read as is with no boolean conversion.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(245)]
        int GetCNCexportExecIsEnabled([System.Runtime.InteropServices.InAttribute()] int ws_id);

        /// <summary>
        /// Takes ws_id, then an int yn. Both are ints, so reversed arguments compile.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(246)]
        void SetCNCexportExecSpeedprofileActive([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int yn);

        /// <summary>
        /// The int-returning read counterpart to the setter above, taking the same ws_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(247)]
        int GetCNCexportExecSpeedprofileActive([System.Runtime.InteropServices.InAttribute()] int ws_id);

        /// <summary>
        /// A BSTR filename, then an int ws_id: the same types as ReadMax5APTclfile, in a different
        /// slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(248)]
        void ReplaceMax5APTclfile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename, [System.Runtime.InteropServices.InAttribute()] int ws_id);

        /// <summary>
        /// Takes an int ex_id and returns an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(249)]
        int GetExecutableWorkpieceFixture([System.Runtime.InteropServices.InAttribute()] int ex_id);

        /// <summary>
        /// Takes an int ws_id, then a BSTR file_name, the same shape as ExecutableWorkpieceAsIs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(250)]
        void ExecutableWorkpieceFixture([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Takes ws_id, then wp_id, two plain ints. The next three members share this exact
        /// signature.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(251)]
        void ExecutableWorkpieceReuseAsIs([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int wp_id);

        /// <summary>
        /// Same two-int shape as ExecutableWorkpieceReuseAsIs, so order alone selects the native
        /// method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(252)]
        void ExecutableWorkpieceReuseToBe([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int wp_id);

        /// <summary>
        /// A third ws_id, wp_id member. Swapping its arguments at a call site would still compile.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(253)]
        void ExecutableWorkpieceReuseRemoval([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int wp_id);

        /// <summary>
        /// The last of the four two-int reuse members, bound to this slot by position.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(254)]
        void ExecutableWorkpieceReuseFixture([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int wp_id);

        /// <summary>
        /// A single BSTR file name, marshaled in only.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(255)]
        void ExportAP238CC1([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Same single-BSTR shape as SaveAsModules but at a different slot and dispatch id, 256
        /// against 59.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(256)]
        void SaveFastAsModules([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Same single-BSTR shape as SaveAsP21 but at dispatch id 257 and a later slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(257)]
        void SaveFastAsP21([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Identical in signature to ArcXYPlane: a label, three end coordinates, three centre
        /// coordinates, a radius and an int ccw.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(258)]
        void ArcYZPlane([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double new_x, [System.Runtime.InteropServices.InAttribute()] double new_y, [System.Runtime.InteropServices.InAttribute()] double new_z, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw);

        /// <summary>
        /// Same nine-parameter shape as ArcXYPlane and ArcYZPlane. These three members differ only
        /// by slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(259)]
        void ArcZXPlane([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double new_x, [System.Runtime.InteropServices.InAttribute()] double new_y, [System.Runtime.InteropServices.InAttribute()] double new_z, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw);

        /// <summary>
        /// Takes fifteen parameters: a label, the end point, the centre, an i, j, k triple, an a,
        /// b, c triple, then radius and an int ccw last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(260)]
        void ArcGeneralPlane([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double new_x, [System.Runtime.InteropServices.InAttribute()] double new_y, [System.Runtime.InteropServices.InAttribute()] double new_z, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double ci, [System.Runtime.InteropServices.InAttribute()] double cj, [System.Runtime.InteropServices.InAttribute()] double ck, [System.Runtime.InteropServices.InAttribute()] double ca, [System.Runtime.InteropServices.InAttribute()] double cb, [System.Runtime.InteropServices.InAttribute()] double cc, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw);

        /// <summary>
        /// Takes six parameters, with no end point: label, the centre cx, cy, cz, radius, and an
        /// int ccw.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(261)]
        void CircleXYPlane([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw);

        /// <summary>
        /// Same six-parameter shape as CircleXYPlane, in the next slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(262)]
        void CircleYZPlane([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw);

        /// <summary>
        /// The third circle member with the label, centre, radius, ccw shape. Only position
        /// separates these three.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(263)]
        void CircleZXPlane([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw);

        /// <summary>
        /// Takes twelve parameters: label, centre, an i, j, k triple, an a, b, c triple, radius,
        /// and an int ccw.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(264)]
        void CircleGeneralPlane([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double ci, [System.Runtime.InteropServices.InAttribute()] double cj, [System.Runtime.InteropServices.InAttribute()] double ck, [System.Runtime.InteropServices.InAttribute()] double ca, [System.Runtime.InteropServices.InAttribute()] double cb, [System.Runtime.InteropServices.InAttribute()] double cc, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw);

        /// <summary>
        /// Takes and returns nothing. A failure surfaces only as an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(265)]
        void EmptyOperation();

        /// <summary>
        /// The twelve out parameters are filled positionally: six doubles first, then six ints.
        /// Their order must match the native signature exactly. The parameters named Left and Right
        /// share names with the Left() and Right() members, which is legal in C# because they are
        /// in different scopes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(266)]
        void EstimateDepths([System.Runtime.InteropServices.InAttribute()] int wp_or_sh_id, out double top, out double bot, out double front, out double back, out double Left, out double Right, out int top_id, out int bot_id, out int front_id, out int back_id, out int left_id, out int right_id);

        /// <summary>
        /// This string parameter lacks InAttribute, but a by-value string is still marshaled
        /// in-only, as a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(267)]
        void ExternalOperation([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Has the same ten-parameter signature as GoToXYZ_IJK_ABC, so the two are bound to their
        /// native methods only by slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(268)]
        void GoToXYZ_IJK_REF_ABC([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Has the same twelve-parameter shape as ArcABC, with the int ccw between radius and a, b,
        /// c.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(269)]
        void ArcRefABC([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string label, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double cx, [System.Runtime.InteropServices.InAttribute()] double cy, [System.Runtime.InteropServices.InAttribute()] double cz, [System.Runtime.InteropServices.InAttribute()] double radius, [System.Runtime.InteropServices.InAttribute()] int ccw, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Six out doubles, sa, sb, sc, then rda, rdb, rdc, each passed as a pointer and assigned
        /// when the call returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(270)]
        void GetCurrentNormals(out double sa, out double sb, out double sc, out double rda, out double rdb, out double rdc);

        /// <summary>
        /// An int tool_number, then a double length. The differing types stop a swapped call from
        /// compiling.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(271)]
        void LoadToolWithLength([System.Runtime.InteropServices.InAttribute()] int tool_number, [System.Runtime.InteropServices.InAttribute()] double length);

        /// <summary>
        /// tl_id, then flts, two plain ints. GetCNCexportActualFlutes reads by the same tl_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(272)]
        void SetCNCexportActualFlutes([System.Runtime.InteropServices.InAttribute()] int tl_id, [System.Runtime.InteropServices.InAttribute()] int flts);

        /// <summary>
        /// Takes an int tl_id and returns an int through the retval pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(273)]
        int GetCNCexportActualFlutes([System.Runtime.InteropServices.InAttribute()] int tl_id);

        /// <summary>
        /// An int yn flag passed as given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(274)]
        void SetCNCexportToolOpts([System.Runtime.InteropServices.InAttribute()] int yn);

        /// <summary>
        /// Takes exe_id, index and plan_id and returns void, like the other reuse and move After
        /// members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(275)]
        void ExecutableMoveAfter([System.Runtime.InteropServices.InAttribute()] int exe_id, [System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// Takes plan_id plus nine doubles. WorkplanSetupPut has exactly the same signature in a
        /// later slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(276)]
        void WorkplanSetup([System.Runtime.InteropServices.InAttribute()] int plan_id, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Takes one int plan_id and returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(277)]
        void WorkplanSetupDelete([System.Runtime.InteropServices.InAttribute()] int plan_id);

        /// <summary>
        /// Has an identical signature to WorkplanSetup, so the two can be told apart only by
        /// declaration order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(278)]
        void WorkplanSetupPut([System.Runtime.InteropServices.InAttribute()] int plan_id, [System.Runtime.InteropServices.InAttribute()] double x, [System.Runtime.InteropServices.InAttribute()] double y, [System.Runtime.InteropServices.InAttribute()] double z, [System.Runtime.InteropServices.InAttribute()] double i, [System.Runtime.InteropServices.InAttribute()] double j, [System.Runtime.InteropServices.InAttribute()] double k, [System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b, [System.Runtime.InteropServices.InAttribute()] double c);

        /// <summary>
        /// Nine out doubles in the same order WorkplanSetupPut accepts, so values read here can be
        /// passed back positionally.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(279)]
        void WorkplanSetupGet([System.Runtime.InteropServices.InAttribute()] int plan_id, out double x, out double y, out double z, out double i, out double j, out double k, out double a, out double b, out double c);

        /// <summary>
        /// Returns an int with no arguments. There is no boolean conversion, so nonzero values
        /// arrive as given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(280)]
        int UsingFrenchUnits();

        /// <summary>
        /// Same shape as UsingFrenchUnits in the slot before it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(281)]
        int UsingEnglishUnits();

        /// <summary>
        /// level is passed as a plain int, with no range check on the managed side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(282)]
        void SetCNCexportComments([System.Runtime.InteropServices.InAttribute()] int level);

        /// <summary>
        /// Takes an int wp_id and returns an int. WorkplanFromSelective has the same shape with
        /// sel_id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(283)]
        int WorkplanToSelective([System.Runtime.InteropServices.InAttribute()] int wp_id);

        /// <summary>
        /// Same int-in, int-out shape as WorkplanToSelective, in the next slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(284)]
        int WorkplanFromSelective([System.Runtime.InteropServices.InAttribute()] int sel_id);

        /// <summary>
        /// Takes an int ws_id, then a BSTR file_name, the same order as ExportWorkpiece.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(285)]
        void ImportWorkingstepPaths([System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// Takes filename, wp_id, ws_id, tp_id and d. The trailing four match STRLCapture and
        /// SetNameCreateSTRL in order and type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(286)]
        void SaveAsModulesWithSTRL([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename, [System.Runtime.InteropServices.InAttribute()] int wp_id, [System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int tp_id, [System.Runtime.InteropServices.InAttribute()] double d);

        /// <summary>
        /// Same five-parameter shape as SaveAsModulesWithSTRL, in the next slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(287)]
        void SaveAsP21WithSTRL([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name, [System.Runtime.InteropServices.InAttribute()] int wp_id, [System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int tp_id, [System.Runtime.InteropServices.InAttribute()] double d);

        /// <summary>
        /// Takes ent_id, then a BSTR strl. SetNameGetSTRL reads by the same int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(288)]
        void SetNameSTRL([System.Runtime.InteropServices.InAttribute()] int ent_id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strl);

        /// <summary>
        /// Takes an int and returns a string. A null BSTR from the native side becomes a null
        /// managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(289)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string SetNameGetSTRL([System.Runtime.InteropServices.InAttribute()] int ent_id);

        /// <summary>
        /// Returns an int for the given ent_id, read as is with no boolean conversion.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(290)]
        int SetNameHasSTRL([System.Runtime.InteropServices.InAttribute()] int ent_id);

        /// <summary>
        /// wp_id, ws_id, tp_id and d are the same four values STRLRestore hands back through out
        /// parameters, in the same order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(291)]
        int STRLCapture([System.Runtime.InteropServices.InAttribute()] int wp_id, [System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int tp_id, [System.Runtime.InteropServices.InAttribute()] double d);

        /// <summary>
        /// Every argument here is an out parameter. The caller supplies nothing, and the int return
        /// value is separate from them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(292)]
        int STRLRestore(out int wp_id, out int ws_id, out int tp_id, out double d);

        /// <summary>
        /// Same int-in, int-out shape as SetNameHasSTRL.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(293)]
        int SetNameHitSTRL([System.Runtime.InteropServices.InAttribute()] int ent_id);

        /// <summary>
        /// Another int-in, int-out member, bound to this slot by position.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(294)]
        int SetNameCheckSTRL([System.Runtime.InteropServices.InAttribute()] int ent_id);

        /// <summary>
        /// Takes the same wp_id, ws_id, tp_id, d block as STRLCapture, but returns a string instead
        /// of an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(295)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string SetNameCreateSTRL([System.Runtime.InteropServices.InAttribute()] int wp_id, [System.Runtime.InteropServices.InAttribute()] int ws_id, [System.Runtime.InteropServices.InAttribute()] int tp_id, [System.Runtime.InteropServices.InAttribute()] double d);

        /// <summary>
        /// A BSTR strl in and an int out. OpenUsingSTRL takes the same string but returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(296)]
        int OpenCheckSTRL([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strl);

        /// <summary>
        /// Takes a single BSTR strl and returns nothing, so failure shows only as an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(297)]
        void OpenUsingSTRL([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strl);

        /// <summary>
        /// asis_id is an out value set by the callee alongside the int return value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(298)]
        int ImportWorkpiecesFromSTRL([System.Runtime.InteropServices.InAttribute()] int exe_id, out int asis_id);

        /// <summary>
        /// A single BSTR file name, the same shape as Open224 and Open238.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(299)]
        void OpenSTEP([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string file_name);

        /// <summary>
        /// This is the last declared member and therefore occupies the highest vtable slot. A
        /// member added to the type library must be appended here in the same position.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(300)]
        int ImportWorkingstepOperationFromSTRL([System.Runtime.InteropServices.InAttribute()] int ws_id);

        // Members the program calls that the imported declarations left out.
        [DispId(0x200)]
        int GetWorkpieceExecutableCount([In] int wp_id);
        /// <summary>
        /// Dispatch ids 0x200 to 0x205 are 512 to 517 in decimal. Under vtable binding, these six
        /// members take the slots that follow ImportWorkingstepOperationFromSTRL, in the order
        /// written. The short attribute names resolve through the using directive inside the
        /// namespace.
        /// </summary>
        [DispId(0x201)]
        int ImportToolParametersFromSTRL([In] int ws_id);
        /// <summary>
        /// Takes no arguments and returns an int, with no boolean conversion.
        /// </summary>
        [DispId(0x202)]
        int URLHas();
        /// <summary>
        /// Returns a BSTR that is copied into a managed string, or null if the native side returns
        /// a null BSTR.
        /// </summary>
        [DispId(0x203)]
        [return: MarshalAs(UnmanagedType.BStr)] string URLGet();
        /// <summary>
        /// Takes an int tl_id and returns nothing. The matching read for tl_id is
        /// GetCNCexportActualFlutes, a separate slot.
        /// </summary>
        [DispId(0x204)]
        void DeleteToolParameters([In] int tl_id);
        /// <summary>
        /// The last declared member, so it occupies the highest vtable slot. It returns an int
        /// through the retval pointer.
        /// </summary>
        [DispId(0x205)]
        int CompressTechnology();
    }
}
