/*
 * Declares managed wrappers for a COM component: CParametersClass is a COM-imported class whose
 * members have no managed bodies, so each call is routed by the runtime to the native object
 * registered under its GUID. The two sink helper classes implement event interfaces and turn each
 * incoming callback into a call on a managed delegate field. Callbacks whose delegate field is
 * still null are dropped without error. The cookie field on each helper identifies one
 * subscription.
 */
namespace FD400
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport plus the Guid let "new CParametersClass()" create the native coclass, and
    /// ComSourceInterfaces names _IParametersEvents as its event interface in a
    /// double-null-terminated list.
    /// </summary>
    [ComImport, Guid("C49F5B31-C1EA-4478-A545-BC54BBAB7A94"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("FD400._IParametersEvents\0\0")]
    public class CParametersClass : IParameters, CParameters, _IParametersEvents_Event
    {
        /// <summary>
        /// Every member is extern with InternalCall, so the runtime's COM interop forwards the
        /// call. The DispId numbers are the identifiers used when the object is reached through
        /// IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        public virtual extern void Init([MarshalAs(UnmanagedType.Interface), In] ISerial pSerial);

        [DispId(2)]
        public virtual extern int HyperZone { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [param: In] set; }

        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern void ReadAPU([In] eAPUInfo ReadType);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void WriteAPU([In] eAPUInfo WriteType);

        /// <summary>
        /// The file name is marshaled as a BSTR and CurrentZone is passed by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern void ReadFile([MarshalAs(UnmanagedType.BStr), In] string Filename, [In] ref int CurrentZone, [In] int get_all);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        public virtual extern void WriteFile([MarshalAs(UnmanagedType.BStr), In] string Filename);

        /// <summary>
        /// IndexerName exposes this indexer to COM as the "Value" property. It maps a BSTR ID key
        /// to a VARIANT (UnmanagedType.Struct) in both directions, so callers get and pass boxed
        /// values.
        /// </summary>
        [IndexerName("Value"), DispId(7)]
        public virtual extern object this[[In, MarshalAs(UnmanagedType.BStr)] string ID] { [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

        [DispId(8)]
        public virtual extern short Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] get; }

        /// <summary>
        /// The SpecialName accessor form makes ID an indexed property read by a short Index. Count
        /// supplies the number of entries.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_ID([In] short Index);

        [DispId(10)]
        public virtual extern object HyperZones { [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

        /// <summary>
        /// get_Zones and set_Zones share DispId 11, so together they form one indexed Zones
        /// property keyed by HyperZone that carries a VARIANT value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_Zones([In] int HyperZone);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(11), SpecialName]
        public virtual extern void set_Zones([In] int HyperZone, [In, MarshalAs(UnmanagedType.Struct)] object pVal);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        public virtual extern void ReadBinFile([MarshalAs(UnmanagedType.BStr), In] string Filename);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        public virtual extern void WriteBinFile([MarshalAs(UnmanagedType.BStr), In] string Filename);

        [DispId(14)]
        public virtual extern int NumHyperZones { [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] get; }

        [DispId(15)]
        public virtual extern int NumZones { [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] get; }

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)]
        public virtual extern void HyperZoneAssign([In] short HyperZoneNum, [In] short ZoneNum);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)]
        public virtual extern void ReadFileZone([MarshalAs(UnmanagedType.BStr), In] string Filename);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        public virtual extern void WriteFileZone([MarshalAs(UnmanagedType.BStr), In] string Filename);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)]
        public virtual extern void SetDefaults([In] eHyperzoneUsage usage);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_Default_Fence([In, MarshalAs(UnmanagedType.BStr)] string ID);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_Default_Buried([In, MarshalAs(UnmanagedType.BStr)] string ID);

        /// <summary>
        /// The getter returns a short while the setter takes eCOM_Mode, so callers reading the mode
        /// compare it against the enum's underlying numbers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18), SpecialName]
        public virtual extern short get_COM_Mode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18), SpecialName]
        public virtual extern void set_COM_Mode([In] eCOM_Mode pVal);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_Default_Network([In, MarshalAs(UnmanagedType.BStr)] string ID);
    }

    /// <summary>
    /// ClassInterfaceType.None means COM sees only the implemented event interface, not a generated
    /// class interface. FHidden keeps the type out of type-library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IParametersEvents_SinkHelper : _IParametersEvents
    {
        /// <summary>
        /// Holds the subscription cookie for this sink and stays 0 until one is assigned.
        /// </summary>
        public int m_dwCookie = 0;

        /// <summary>
        /// The internal constructor means only code in this assembly can create a sink.
        /// </summary>
        internal _IParametersEvents_SinkHelper()
        {
        }
    }

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _ISpectralEvents_SinkHelper : _ISpectralEvents
    {
        /// <summary>
        /// Identifies this sink's subscription. Each delegate field below starts null and receives
        /// one kind of callback.
        /// </summary>
        public int m_dwCookie = 0;
        public _ISpectralEvents_RawConfigReadyEventHandler m_RawConfigReadyDelegate = null;
        public _ISpectralEvents_OnSaveFileEventHandler m_OnSaveFileDelegate = null;
        public _ISpectralEvents_RawReadyEventHandler m_RawReadyDelegate = null;
        public _ISpectralEvents_RawReflReadyEventHandler m_RawReflReadyDelegate = null;
        public _ISpectralEvents_SaveCompleteEventHandler m_SaveCompleteDelegate = null;
        public _ISpectralEvents_SaveEventEventHandler m_SaveEventDelegate = null;
        public _ISpectralEvents_SpectralReadyEventHandler m_SpectralReadyDelegate = null;
        public _ISpectralEvents_StatusReadyEventHandler m_StatusReadyDelegate = null;

        internal _ISpectralEvents_SinkHelper()
        {
        }

        /// <summary>
        /// Each callback method follows the same pattern: it checks its delegate for null, then
        /// calls it with the same arguments. Events that have no subscriber are therefore ignored
        /// without error.
        /// </summary>
        public void RawConfigReady(object config)
        {
            if (this.m_RawConfigReadyDelegate != null)
            {
                this.m_RawConfigReadyDelegate(config);
            }
        }

        /// <summary>
        /// COM passes these three values by reference, and the delegate takes them as out
        /// parameters. Whatever the handler assigns goes back to the native caller. With no handler
        /// set, the caller's values are left as they were.
        /// </summary>
        public void OnSaveFile(ref string name, ref short first, ref short second)
        {
            if (this.m_OnSaveFileDelegate != null)
            {
                this.m_OnSaveFileDelegate(out name, out first, out second);
            }
        }

        /// <summary>
        /// The data VARIANT arrives as object, and the three shorts are passed through unchanged in
        /// their original order.
        /// </summary>
        public void RawReady(object data, short first, short second, short third)
        {
            if (this.m_RawReadyDelegate != null)
            {
                this.m_RawReadyDelegate(data, first, second, third);
            }
        }

        public void RawReflReady(object data, int value)
        {
            if (this.m_RawReflReadyDelegate != null)
            {
                this.m_RawReflReadyDelegate(data, value);
            }
        }

        /// <summary>
        /// Passes the name, flag and numeric value straight to the handler and returns nothing back
        /// to the caller.
        /// </summary>
        public void SaveComplete(string name, bool flag, int value)
        {
            if (this.m_SaveCompleteDelegate != null)
            {
                this.m_SaveCompleteDelegate(name, flag, value);
            }
        }

        /// <summary>
        /// This callback carries no arguments, so a handler only learns that the event fired.
        /// </summary>
        public void SaveEvent()
        {
            if (this.m_SaveEventDelegate != null)
            {
                this.m_SaveEventDelegate();
            }
        }

        public void SpectralReady(object data)
        {
            if (this.m_SpectralReadyDelegate != null)
            {
                this.m_SpectralReadyDelegate(data);
            }
        }

        public void StatusReady(object status)
        {
            if (this.m_StatusReadyDelegate != null)
            {
                this.m_StatusReadyDelegate(status);
            }
        }
    }
}
