/*
 * Declares the COM interop surface for a serial-communication component. CSerialClass is an
 * imported COM class whose members are bodiless and routed by the runtime to the COM object
 * through their DispIds. Its DataReady event is backed by the _ISerialEvents source interface.
 * _ISerialEvents_SinkHelper implements that interface and passes each DataReady call on to a
 * managed delegate. A second event interface, _ISaxCommEvents, uses the CommCommand enum for its
 * Command notification.
 */
namespace Sax
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security;

    /// <summary>
    /// The parameters match _ISerialEvents.DataReady one for one, so a sink can pass both arguments
    /// straight through; UnmanagedType.Struct on an object parameter marshals it as a VARIANT.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ISerialEvents_DataReadyEventHandler([In, MarshalAs(UnmanagedType.Struct)] object SaxData, [In] int ID);

    /// <summary>
    /// ClassInterfaceType.None means COM sees this class only through _ISerialEvents and gets no
    /// generated class interface; FHidden keeps it out of type-library browsers.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _ISerialEvents_SinkHelper : _ISerialEvents
    {
        /// <summary>
        /// This field is public so code that wires up the sink can attach or detach the handler
        /// directly; null means no subscriber.
        /// </summary>
        public Sax._ISerialEvents_DataReadyEventHandler m_DataReadyDelegate;
        /// <summary>
        /// The constructor sets this to zero, and nothing in this class reads or changes it
        /// afterwards.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The COM event source calls this when it fires DataReady; if no delegate is attached, the
        /// call returns without doing anything and without raising an error to the caller.
        /// </summary>
        public void DataReady(object a, int b)
        {
            if (this.m_DataReadyDelegate != null)
            {
                this.m_DataReadyDelegate(a, b);
            }
        }

        /// <summary>
        /// Because the constructor is internal, only this assembly can create sinks; each one
        /// starts with no handler and a zero m_dwCookie.
        /// </summary>
        internal _ISerialEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_DataReadyDelegate = null;
        }
    }

    /// <summary>
    /// With ComImport, `new CSerialClass()` makes the runtime create the COM object registered
    /// under this Guid; ComSourceInterfaces names _ISerialEvents as the outgoing interface that the
    /// DataReady event connects to.
    /// </summary>
    [ComImport, Guid("2C33770B-C1C8-4221-850B-386356AB4A7D"), ComSourceInterfaces(typeof(_ISerialEvents)), TypeLibType((short) 2), ClassInterface((short) 0)]
    public class CSerialClass : ISerial, CSerial, _ISerialEvents_Event
    {
        /// <summary>
        /// Handlers receive the same VARIANT payload and int ID that the COM source delivers
        /// through _ISerialEvents.DataReady.
        /// </summary>
        public virtual extern event _ISerialEvents_DataReadyEventHandler DataReady;
        /// <summary>
        /// Each DispId here must equal the one on the matching ISerial member, so calls through the
        /// class and through the interface reach the same COM member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern bool Open();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern void Close();
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Write([In, MarshalAs(UnmanagedType.BStr)] string WriteStr);
        /// <summary>
        /// The result comes back as a VARIANT boxed into object, so callers have to cast or inspect
        /// it to get at the data.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Read([MarshalAs(UnmanagedType.Struct)] out object Bytes);
        /// <summary>
        /// Both strings are sent as BSTRs, and the reply arrives through the out VARIANT, the same
        /// way as Read.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        public virtual extern void Query([In, MarshalAs(UnmanagedType.BStr)] string WriteStr, [In, MarshalAs(UnmanagedType.BStr)] string LookupStr, [MarshalAs(UnmanagedType.Struct)] out object ReadBytes);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        public virtual extern void Stream([In, MarshalAs(UnmanagedType.BStr)] string WriteStr, [In] int NumStreamBytes, [In] int ID);
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void QueryText([In, MarshalAs(UnmanagedType.BStr)] string WriteStr, [In, MarshalAs(UnmanagedType.BStr)] string LookupStr, [MarshalAs(UnmanagedType.Struct)] out object ReadBytes);
    }

    /// <summary>
    /// The interface repeats DispIds 4 to 11 in the same order as CSerialClass, so a cast to
    /// ISerial dispatches identically.
    /// </summary>
    [ComImport, Guid("6B9846A3-4496-4C15-AB76-B65A4795F462"), TypeLibType((short) 0x1040)]
    public interface ISerial
    {
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        bool Open();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void Close();
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        void Write([In, MarshalAs(UnmanagedType.BStr)] string WriteStr);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void Read([MarshalAs(UnmanagedType.Struct)] out object Bytes);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        void Query([In, MarshalAs(UnmanagedType.BStr)] string WriteStr, [In, MarshalAs(UnmanagedType.BStr)] string LookupStr, [MarshalAs(UnmanagedType.Struct)] out object ReadBytes);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        void Stream([In, MarshalAs(UnmanagedType.BStr)] string WriteStr, [In] int NumStreamBytes, [In] int ID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
        void Shutdown();
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        void QueryText([In, MarshalAs(UnmanagedType.BStr)] string WriteStr, [In, MarshalAs(UnmanagedType.BStr)] string LookupStr, [MarshalAs(UnmanagedType.Struct)] out object ReadBytes);
    }

    /// <summary>
    /// The values run from 1 to 14 with no gaps; the enum reaches COM as its integer value through
    /// _ISaxCommEvents.Command.
    /// </summary>
    public enum CommCommand
    {
        CommCommand_New = 1,
        CommCommand_Open = 2,
        CommCommand_Save = 3,
        CommCommand_SaveAs = 4,
        CommCommand_Copy = 5,
        CommCommand_Paste = 6,
        CommCommand_Connect = 7,
        CommCommand_Disconnect = 8,
        CommCommand_SendFile = 9,
        CommCommand_ReceiveFile = 10,
        CommCommand_Properties = 11,
        CommCommand_Font = 12,
        CommCommand_PortProperties = 13,
        CommCommand_SysInfo = 14
    }

    /// <summary>
    /// This is the interface that CSerialClass names in ComSourceInterfaces, and DataReady's DispId
    /// 1 is the identifier the source uses when it fires.
    /// </summary>
    [ComImport, Guid("20EC85B5-20EC-43F8-8A3E-9614432DD287"), TypeLibType((short) 0x1000), InterfaceType((short) 2)]
    public interface _ISerialEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void DataReady([In, MarshalAs(UnmanagedType.Struct)] object SaxData, [In] int ID);
    }

    /// <summary>
    /// The first eighteen members, DispIds 1 to 0x12, carry PreserveSig, so their signatures are
    /// used exactly as written; the members from 0x13 onward do not have it.
    /// </summary>
    [ComImport, InterfaceType((short) 2), Guid("65E3FDA4-5DA7-4D90-9004-5DD9B20D510E"), TypeLibType((short) 0x1000)]
    public interface _ISaxCommEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Receive();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(2)]
        void Click();
        /// <summary>
        /// Because these parameters are ref, a handler can change the key code or shift state and
        /// the changed values go back to the event source.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(3)]
        void KeyDown([In, Out] ref short Keycode, [In, Out] ref short Shift);
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyPress([In, Out] ref short KeyAscii);
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyUp([In, Out] ref short Keycode, [In, Out] ref short Shift);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Send();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(7)]
        void CTSChanged();
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DSRChanged();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(9)]
        void CarrierChanged();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        void Ring();
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void AbortFileTransfer();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(12)]
        void FinishFileTransfer();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(13)]
        void WaitForFile();
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void PrepareFile();
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void StartFile();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x10)]
        void AbortFile();
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void FinishFile();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(0x12)]
        void TransferBlock();
        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
        void OnComm();
        /// <summary>
        /// A handler reports its decision through Cancel, which is an out parameter and must be
        /// assigned before the handler returns.
        /// </summary>
        [DispId(0x14), MethodImpl(MethodImplOptions.InternalCall)]
        void Command([In] Sax.CommCommand Command, out bool Cancel);
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
        void DblClick();
        [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
        void Hide();
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
        void Paint();
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)]
        void Show();
        /// <summary>
        /// These mouse parameters are declared out rather than in, so their values flow from the
        /// handler back to the source; a handler must assign all four before returning.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)]
        void MouseMove(out short Button, out short Shift, out float X, out float Y);
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)]
        void MouseDown(out short Button, out short Shift, out float X, out float Y);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)]
        void MouseUp(out short Button, out short Shift, out float X, out float Y);
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall)]
        void NewConnection();
        [DispId(0x1d), MethodImpl(MethodImplOptions.InternalCall)]
        void LookUp();
    }
}
