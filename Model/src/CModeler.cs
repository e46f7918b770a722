using System.Runtime.InteropServices;

namespace Model
{
    /// <summary>
    /// The modeler's event interface; it declares no events. Its GUID is the one the event
    /// provider asks the connection point container for.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("4D128982-DFA9-4650-A26C-DE355C288218")]
    public interface _IModelerEvents
    {
    }

    // Summary:
    //     The managed view of _IModelerEvents, served by _IModelerEvents_EventProvider.
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComEventInterface(typeof(_IModelerEvents), typeof(_IModelerEvents_EventProvider))]
    public interface _IModelerEvents_Event
    {
    }

    // Summary:
    //     The coclass interface: it carries IModeler's GUID, and new CModeler() creates
    //     CModelerClass.
    [ComImport]
    [CoClass(typeof(CModelerClass))]
    [Guid("512378F6-2241-4D79-AA5F-2589ABDFA5B8")]
    public interface CModeler : IModeler, _IModelerEvents_Event
    {
    }
}
