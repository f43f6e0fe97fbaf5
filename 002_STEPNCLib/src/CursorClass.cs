/*
 * Exposes a COM component as a creatable .NET class. Every member is an extern declaration with no
 * managed body, so each call is forwarded by the runtime to the native object registered under the
 * class GUID. Strings cross the boundary as BSTRs, and numbers come back either as return values
 * or through out parameters that the native side fills. Each member carries a DispId, so
 * late-bound IDispatch clients can reach it by number as well as through the ICursor and Cursor
 * interfaces. The class declares no fields, so any state kept between calls lives in the native
 * object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace STEPNCLib
{
	/// <summary>
	/// ClassInterfaceType.None stops the runtime from generating a class interface, so COM clients
	/// see these members only through the implemented interfaces. FCanCreate marks the coclass as
	/// one that clients may instantiate. ComImport with the Guid makes `new CursorClass()` create
	/// the registered COM object rather than a managed instance.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("DC23226C-3427-4B8F-9902-EDEFD6B8578C")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class CursorClass : ICursor, Cursor
	{
		/// <summary>
		/// InternalCall with extern means the runtime's COM call path supplies the body. DispIds
		/// run from 1 to 72 in declaration order, and late-bound callers address members by these
		/// numbers, so renumbering one changes which method they reach. The int result and visits
		/// are produced by the native call, and limit is passed by value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		public virtual extern int FindXYZ([In] double x, [In] double y, [In] double z, [In] int limit, out int visits);

		/// <summary>
		/// The managed string is converted to a BSTR for the call, and the int result is handed
		/// back unchanged.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		public virtual extern int Open238([In][MarshalAs(UnmanagedType.BStr)] string file);

		/// <summary>
		/// Same signature and string marshaling as Open238, but dispatched under DispId 3, so
		/// late-bound callers reach a different native method.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		public virtual extern int OpenInMemory([In][MarshalAs(UnmanagedType.BStr)] string file);

		/// <summary>
		/// Takes no arguments and returns nothing, so its only effect is on the native object
		/// behind this instance.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		public virtual extern void PlacementsUse();

		/// <summary>
		/// Paired by name with PlacementsUse and reached under the neighbouring DispId.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		public virtual extern void PlacementsIgnore();

		/// <summary>
		/// This Main is an instance method, not static, so C# does not treat it as a program entry
		/// point; it is an ordinary COM call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		public virtual extern void Main();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		public virtual extern int FindWorkplan([In][MarshalAs(UnmanagedType.BStr)] string name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(8)]
		public virtual extern int FindWorkingstep([In][MarshalAs(UnmanagedType.BStr)] string name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(9)]
		public virtual extern int FindToolpath([In][MarshalAs(UnmanagedType.BStr)] string name);

		/// <summary>
		/// Takes a double by value and returns nothing, unlike the Find methods around it that
		/// return int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(10)]
		public virtual extern void FindTolerance([In] double value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(11)]
		public virtual extern int FindXYZInToolpath([In] double x, [In] double y, [In] double z, [In] int limit, out int visits);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(12)]
		public virtual extern int FindXYZInWorkingstep([In] double x, [In] double y, [In] double z, [In] int limit, out int visits);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(13)]
		public virtual extern int FindXYZInWorkplan([In] double x, [In] double y, [In] double z, [In] int limit, out int visits);

		/// <summary>
		/// For a BSTR return value, the marshaler converts the native string to a managed string
		/// and frees the BSTR, so callers receive an ordinary string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(14)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string CurrentWorkplanName();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(15)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string CurrentWorkingstepName();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(16)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string CurrentToolpathName();

		/// <summary>
		/// The NextPoint, NextToolpath and NextWorkingstep families take no arguments and report
		/// only through their int result.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(17)]
		public virtual extern int NextPoint();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(18)]
		public virtual extern int NextPointInToolpath();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(19)]
		public virtual extern int NextPointInWorkingstep();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(20)]
		public virtual extern int NextPointInWorkplan();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(21)]
		public virtual extern int NextToolpath();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(22)]
		public virtual extern int NextToolpathInWorkingstep();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(23)]
		public virtual extern int NextWorkingstep();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(24)]
		public virtual extern int NextWorkingstepInWorkplan();

		/// <summary>
		/// The coordinates are out parameters, so callers need not set them first; they hold
		/// whatever the native call writes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		public virtual extern int GetXYZ(out double x, out double y, out double z);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(26)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetXYZUnit();

		/// <summary>
		/// Unlike GetXYZ, these are [In] ref parameters, so C# requires i, j and k to be definitely
		/// assigned before the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(27)]
		public virtual extern int GetIJK([In] ref double i, [In] ref double j, [In] ref double k);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(28)]
		public virtual extern int IsArc();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(29)]
		public virtual extern int IsHelix();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(30)]
		public virtual extern int IsLine();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(31)]
		public virtual extern int IsFullCircle();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(32)]
		public virtual extern int IsFullHelix();

		/// <summary>
		/// The direction flag ccw comes back as an int, not a bool, alongside the radius and the
		/// three centre coordinates.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(33)]
		public virtual extern int GetArc(out double radius, out double cx, out double cy, out double cz, out int ccw);

		/// <summary>
		/// Same out-parameter pattern as GetArc, with depth added as the first value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(34)]
		public virtual extern int GetHelix(out double depth, out double radius, out double cx, out double cy, out double cz, out int ccw);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(35)]
		public virtual extern double GetFeed();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(36)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string getFeedUnit();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(37)]
		public virtual extern double GetSpeed();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(38)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string getSpeedUnit();

		/// <summary>
		/// The Put methods take plain doubles by value and return an int; no managed range check is
		/// applied before the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(39)]
		public virtual extern int PutFeed([In] double new_feed);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(40)]
		public virtual extern int PutSpeed([In] double new_speed);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(41)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetToolNumber();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(42)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetToolUsage();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(43)]
		public virtual extern double GetToolLength();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(44)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetToolLengthUnit();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(45)]
		public virtual extern double GetToolDiameter();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(46)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetToolDiameterUnit();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(47)]
		public virtual extern double GetToolRadius();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(48)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetToolRadiusUnit();

		/// <summary>
		/// usage is marshaled as a BSTR, like the other string inputs in this class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(49)]
		public virtual extern int PutToolUsage([In][MarshalAs(UnmanagedType.BStr)] string usage);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(50)]
		public virtual extern int PutToolLength([In] double length);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(51)]
		public virtual extern int PutToolDiameter([In] double diameter);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(52)]
		public virtual extern int PutToolRadius([In] double radius);

		/// <summary>
		/// Both save methods pass file_name as a BSTR and return the native int result.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(53)]
		public virtual extern int SaveAsModules([In][MarshalAs(UnmanagedType.BStr)] string file_name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(54)]
		public virtual extern int SaveAsP21([In][MarshalAs(UnmanagedType.BStr)] string file_name);

		/// <summary>
		/// Paired with TraceProcessingOff, which follows under DispId 56; neither takes arguments
		/// or returns a value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(55)]
		public virtual extern void TraceProcessingOn();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(56)]
		public virtual extern void TraceProcessingOff();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(57)]
		public virtual extern int IsRapid();

		/// <summary>
		/// The InWorkingstep and InProject variants of PutSpeed and PutFeed share the same
		/// double-in, int-out shape as PutSpeed and PutFeed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(58)]
		public virtual extern int PutSpeedInWorkingstep([In] double new_speed);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(59)]
		public virtual extern int PutFeedInWorkingstep([In] double new_feed);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(60)]
		public virtual extern int PutSpeedInProject([In] double new_speed);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(61)]
		public virtual extern int PutFeedInProject([In] double new_feed);

		/// <summary>
		/// The seven out values have the same names and order as the inputs of
		/// PutCrossSectionParameters. The string is returned separately as a BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(62)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetCrossSectionParameters(out double RC_max, out double AC_max, out double X_offset, out double Y_offset, out double RD_max, out double RD_avg, out double RD_offset);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(63)]
		public virtual extern int PutCrossSectionParameters([In] double RC_max, [In] double AC_max, [In] double X_offset, [In] double Y_offset, [In] double RD_max, [In] double RD_avg, [In] double RD_offset);

		/// <summary>
		/// Takes no arguments, unlike PutCrossSectionParameters, and returns only an int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(64)]
		public virtual extern int PutCrossSectionParametersAirMilling();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(65)]
		public virtual extern int PutCrossSectionParametersExceedsLimits();

		/// <summary>
		/// override is a C# keyword, so the @ prefix is needed to use it as a parameter name. The
		/// value is written through out, while PutFeedOverride takes it by value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(66)]
		public virtual extern int GetFeedOverride(out double @override);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(67)]
		public virtual extern int PutFeedOverride([In] double @override);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(68)]
		public virtual extern int IsContact();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(69)]
		public virtual extern int IsCenter();

		/// <summary>
		/// FindToolpathInWorkingstep, FindToolpathInWorkplan and FindWorkingstepInWorkplan take the
		/// same BSTR name argument as FindToolpath and FindWorkingstep and return an int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(70)]
		public virtual extern int FindToolpathInWorkingstep([In][MarshalAs(UnmanagedType.BStr)] string name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(71)]
		public virtual extern int FindToolpathInWorkplan([In][MarshalAs(UnmanagedType.BStr)] string name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(72)]
		public virtual extern int FindWorkingstepInWorkplan([In][MarshalAs(UnmanagedType.BStr)] string name);
	}
}
