/*
 * Declares the COM interop views of three components: the parameter object (CParameters and
 * IParameters), the serial link it is given (ISerial), and a spectral event source
 * (_ISpectralEvents). Every interface is ComImport and its members are InternalCall, so the
 * runtime forwards each call to the COM object. The managed side holds only signatures, dispatch
 * ids and marshaling rules. Strings cross as BSTR and object values as VARIANT. Events reach
 * managed code through the hidden _Event interfaces, which name the provider classes the runtime
 * uses to connect handlers.
 */
namespace FD400
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass interface: it carries IParameters' GUID, and new CParameters() creates
    /// CParametersClass.
    /// </summary>
    [ComImport, Guid("1D3D4F98-C25F-4491-8FBC-DA7312CC0423"), CoClass(typeof(CParametersClass))]
    public interface CParameters : IParameters, _IParametersEvents_Event
    {
    }

    /// <summary>
    /// Dual interface: members are reached by vtable slot, so their order must stay as declared.
    /// </summary>
    [ComImport, Guid("1D3D4F98-C25F-4491-8FBC-DA7312CC0423"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IParameters
    {
        /// <summary>
        /// Hands the serial object to the parameter object as a COM interface pointer, so the same
        /// ISerial instance is shared between the two.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void Init([MarshalAs(UnmanagedType.Interface), In] ISerial pSerial);

        /// <summary>
        /// Get and set share dispatch id 2, which makes them one COM property rather than two
        /// methods.
        /// </summary>
        [DispId(2)]
        int HyperZone { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [param: In] set; }

        /// <summary>
        /// The eAPUInfo value is passed as its integer code and chooses what is read.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void ReadAPU([In] eAPUInfo ReadType);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void WriteAPU([In] eAPUInfo WriteType);

        /// <summary>
        /// Filename crosses as a BSTR. CurrentZone is passed by reference, so the component
        /// receives the address of the caller's int, while get_all is a plain int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void ReadFile([MarshalAs(UnmanagedType.BStr), In] string Filename, [In] ref int CurrentZone, [In] int get_all);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void WriteFile([MarshalAs(UnmanagedType.BStr), In] string Filename);

        /// <summary>
        /// IndexerName exposes this indexer to COM as the property Value. The ID string picks the
        /// entry, and values travel as VARIANTs, so callers must cast the object returned.
        /// </summary>
        [IndexerName("Value"), DispId(7)]
        object this[[In, MarshalAs(UnmanagedType.BStr)] string ID] { [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

        [DispId(8)]
        short Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] get; }

        /// <summary>
        /// SpecialName marks get_ID as the accessor of a COM property indexed by Index. C# cannot
        /// declare a named indexed property, so it stays a method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_ID([In] short Index);

        /// <summary>
        /// A VARIANT property under one dispatch id; the setter takes whatever object the caller
        /// boxes.
        /// </summary>
        [DispId(10)]
        object HyperZones { [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

        /// <summary>
        /// get_Zones and set_Zones share dispatch id 11 and form one COM property indexed by
        /// HyperZone, written as two methods for the same reason as get_ID.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_Zones([In] int HyperZone);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11), SpecialName]
        void set_Zones([In] int HyperZone, [In, MarshalAs(UnmanagedType.Struct)] object pVal);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        void ReadBinFile([MarshalAs(UnmanagedType.BStr), In] string Filename);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        void WriteBinFile([MarshalAs(UnmanagedType.BStr), In] string Filename);

        /// <summary>
        /// Read-only; only a getter is declared, so assigning it does not compile.
        /// </summary>
        [DispId(14)]
        int NumHyperZones { [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] get; }

        [DispId(15)]
        int NumZones { [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] get; }

        /// <summary>
        /// Both arguments are 16-bit shorts, so callers must narrow int values before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)]
        void HyperZoneAssign([In] short HyperZoneNum, [In] short ZoneNum);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)]
        void ReadFileZone([MarshalAs(UnmanagedType.BStr), In] string Filename);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        void WriteFileZone([MarshalAs(UnmanagedType.BStr), In] string Filename);

        /// <summary>
        /// Dispatch ids jump from 0x12 to 0x15 here, and late-bound callers reach members by these
        /// ids, so each must stay exactly as declared.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)]
        void SetDefaults([In] eHyperzoneUsage usage);

        /// <summary>
        /// Read-only property indexed by an ID string; the result is a VARIANT. get_Default_Buried
        /// and get_Default_Network follow the same pattern under their own dispatch ids.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_Default_Fence([In, MarshalAs(UnmanagedType.BStr)] string ID);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_Default_Buried([In, MarshalAs(UnmanagedType.BStr)] string ID);

        /// <summary>
        /// This getter and set_COM_Mode below share dispatch id 0x18 as one COM property; the
        /// getter returns a short.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18), SpecialName]
        short get_COM_Mode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18), SpecialName]
        void set_COM_Mode([In] eCOM_Mode pVal);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_Default_Network([In, MarshalAs(UnmanagedType.BStr)] string ID);
    }

    /// <summary>
    /// The serial link that Init hands to the parameters; same GUID and vtable order as the
    /// component's own.
    /// </summary>
    [ComImport, Guid("6B9846A3-4496-4C15-AB76-B65A4795F462"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ISerial
    {
        /// <summary>
        /// A read-only VARIANT; the caller must unpack the returned object itself.
        /// </summary>
        [DispId(1)]
        object AvailablePorts { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [return: MarshalAs(UnmanagedType.Struct)] get; }

        /// <summary>
        /// Read and written as a VARIANT, so any boxed value is passed through unchanged by the
        /// marshaler.
        /// </summary>
        [DispId(2)]
        object CommPort { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

        /// <summary>
        /// Get and set both marshal the text as a BSTR.
        /// </summary>
        [DispId(3)]
        string Settings { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        bool Open();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void Close();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void Write([In, MarshalAs(UnmanagedType.BStr)] string WriteStr);

        /// <summary>
        /// Bytes is an out VARIANT that the component fills; the caller receives a new object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void Read([MarshalAs(UnmanagedType.Struct)] out object Bytes);

        /// <summary>
        /// Both strings cross as BSTRs, and the result comes back through an out VARIANT as in
        /// Read.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        void Query([In, MarshalAs(UnmanagedType.BStr)] string WriteStr, [In, MarshalAs(UnmanagedType.BStr)] string LookupStr, [MarshalAs(UnmanagedType.Struct)] out object ReadBytes);

        /// <summary>
        /// NumStreamBytes and ID are plain 32-bit ints passed by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        void Stream([In, MarshalAs(UnmanagedType.BStr)] string WriteStr, [In] int NumStreamBytes, [In] int ID);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
        void Shutdown();

        /// <summary>
        /// Same signature as Query, reached under its own dispatch id 11.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
        void QueryText([In, MarshalAs(UnmanagedType.BStr)] string WriteStr, [In, MarshalAs(UnmanagedType.BStr)] string LookupStr, [MarshalAs(UnmanagedType.Struct)] out object ReadBytes);
    }

    /// <summary>
    /// The parameters' event interface; it declares no events. Its GUID is the one the event
    /// provider asks the connection point container for.
    /// </summary>
    [ComImport, Guid("7FCC636C-9FC1-40CC-B6F4-4291FB3FF81E"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IParametersEvents
    {
    }

    /// <summary>
    /// Hidden and not COM-visible. The runtime pairs it with _IParametersEvents and uses
    /// _IParametersEvents_EventProvider to connect handlers. It declares no events, so CParameters
    /// offers none to subscribe.
    /// </summary>
    [ComEventInterface(typeof(_IParametersEvents), typeof(_IParametersEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _IParametersEvents_Event
    {
    }

    /// <summary>
    /// Dispatch sink for spectral acquisition events; each DispId binds one event.
    /// </summary>
    [ComImport, Guid("790D7C92-C234-454E-BCA2-664EE865C99A"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _ISpectralEvents
    {
        /// <summary>
        /// Members of this dispatch-only sink are called through IDispatch::Invoke by dispatch id,
        /// so each id, not the declaration order, binds a call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void SpectralReady([In, MarshalAs(UnmanagedType.Struct)] object vSpectral);

        /// <summary>
        /// hrResult is marshaled as an HRESULT through UnmanagedType.Error; PARAM is a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void SaveComplete([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In] bool PARAM, [In, MarshalAs(UnmanagedType.Error)] int hrResult);

        /// <summary>
        /// The raw data comes as a VARIANT, followed by three 16-bit shorts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void RawReady([In, MarshalAs(UnmanagedType.Struct)] object vRaw, [In] short Ref, [In] short APD, [In] short Noise);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void RawReflReady([In, MarshalAs(UnmanagedType.Struct)] object vRaw, [In] int Status);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void RawConfigReady([In, MarshalAs(UnmanagedType.Struct)] object vRaw);

        /// <summary>
        /// All three arguments are in/out by reference, so a handler may change FileHead, ZONE and
        /// FileSeq, and the new values go back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void OnSaveFile([In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileHead, [In, Out] ref short ZONE, [In, Out] ref short FileSeq);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void StatusReady([In, MarshalAs(UnmanagedType.Struct)] object vStatus);

        /// <summary>
        /// Takes no arguments, so a handler learns only that the event fired.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        void SaveEvent();
    }

    /// <summary>
    /// Managed event view of _ISpectralEvents. Adding or removing a handler goes through the
    /// _ISpectralEvents_EventProvider named in the attribute.
    /// </summary>
    [ComEventInterface(typeof(_ISpectralEvents), typeof(_ISpectralEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _ISpectralEvents_Event
    {
        /// <summary>
        /// One event for each method of _ISpectralEvents, each with the same name.
        /// </summary>
        event _ISpectralEvents_SpectralReadyEventHandler SpectralReady;
        event _ISpectralEvents_SaveCompleteEventHandler SaveComplete;
        event _ISpectralEvents_RawReadyEventHandler RawReady;
        event _ISpectralEvents_RawReflReadyEventHandler RawReflReady;
        event _ISpectralEvents_RawConfigReadyEventHandler RawConfigReady;
        event _ISpectralEvents_OnSaveFileEventHandler OnSaveFile;
        event _ISpectralEvents_StatusReadyEventHandler StatusReady;
        event _ISpectralEvents_SaveEventEventHandler SaveEvent;
    }
}
