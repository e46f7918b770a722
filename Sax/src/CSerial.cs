namespace Sax
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass interface: it carries ISerial's GUID, and `new CSerial()` creates CSerialClass.
    /// </summary>
    [ComImport, Guid("6B9846A3-4496-4C15-AB76-B65A4795F462"), CoClass(typeof(CSerialClass))]
    public interface CSerial : ISerial, _ISerialEvents_Event
    {
    }

    /// <summary>
    /// The managed view of _ISerialEvents; the runtime hands its handlers to
    /// _ISerialEvents_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(_ISerialEvents), typeof(_ISerialEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _ISerialEvents_Event
    {
        event _ISerialEvents_DataReadyEventHandler DataReady;
    }
}
