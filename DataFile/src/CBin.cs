using System.Runtime.InteropServices;

namespace DataFile
{


    /// <summary>
    /// The component's event interface; it declares no events. Its GUID is the one the event
    /// provider asks the connection point container for.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("5BBE1360-6C94-46BC-BF55-035D89D27845")]
    public interface _IBinEvents
    {
    }

    /// <summary>
    /// The managed view of _IBinEvents, served by _IBinEvents_EventProvider.
    /// </summary>
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComEventInterface(typeof(_IBinEvents), typeof(_IBinEvents_EventProvider))]
    public interface _IBinEvents_Event
    {
    }

    /// <summary>
    /// The coclass interface: it carries IBin's GUID, and `new CBin()` creates CBinClass.
    /// </summary>
    [ComImport]
    [CoClass(typeof(CBinClass))]
    [Guid("E76270DE-5F41-49D9-8BD1-447652CE00AB")]
    public interface CBin : IBin, _IBinEvents_Event
    {
    }
}
