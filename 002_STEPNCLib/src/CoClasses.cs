#if STANDIN
using Impl = STEPNCLib.StandIn;
#else
using Impl = STEPNCLib;
#endif

namespace STEPNCLib
{
    using System.Runtime.InteropServices;

    // The coclass interfaces: `New Finder()` in a caller creates the class named by CoClass, the
    // COM class on Windows and the managed stand-in of stubs/STEPNCLib elsewhere (Impl above).
    [ComImport, Guid("3CDFDD70-64EB-4B99-9D74-E4FD2C6F543C"), CoClass(typeof(Impl.FinderClass))]
    public interface Finder : IFinder { }

    [ComImport, Guid("5581A81A-574F-4A84-BAB0-AFB0F05921AD"), CoClass(typeof(Impl.AptStepMakerClass))]
    public interface AptStepMaker : IAptStepMaker { }

    [ComImport, Guid("5E8849D0-0E3D-4B90-ABC6-CF602952A7D7"), CoClass(typeof(CursorClass))]
    public interface Cursor : ICursor { }

    [ComImport, Guid("A7B84C38-88C0-4A26-8C04-810909DFA383"), CoClass(typeof(FeatureClass))]
    public interface Feature : IFeature { }

    [ComImport, Guid("08551A91-5DB0-4D93-BC67-03B566D0959B"), CoClass(typeof(Impl.GeomViewClass))]
    public interface GeomView : IGeomView, _IGeomViewEvents_Event { }

    [ComImport, Guid("CC8A6D28-4B9D-4BE0-9796-954884B03A10"), CoClass(typeof(QueryClass))]
    public interface Query : IQuery { }

    [ComImport, Guid("84183B3D-2FA8-403E-93ED-6B521D63E796"), CoClass(typeof(Impl.ProcessClass))]
    public interface Process : IProcess { }

    [ComImport, Guid("0A60607E-2382-44E4-B0E8-A845BA1AF1D7"), CoClass(typeof(Impl.StepncSystemClass))]
    public interface StepncSystem : IStepncSystem { }

    [ComImport, Guid("0ACD5E10-A049-453C-8D57-8C0E052F1B88"), CoClass(typeof(Impl.ToleranceClass))]
    public interface Tolerance : ITolerance { }

    // The events of the view as a source interface; the view's class and the event provider both
    // carry it, and AxGeomView connects through its sink.
    [ComEventInterface(typeof(_IGeomViewEvents), typeof(_IGeomViewEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _IGeomViewEvents_Event { }
}
