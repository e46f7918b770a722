using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Model
{
    /// <summary>
    /// Sink object handed to the component's connection point to receive _IModelerEvents callbacks.
    /// ClassInterfaceType.None stops the runtime from generating a class interface, so COM sees
    /// only _IModelerEvents. FHidden keeps the type out of type-library browsers.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _IModelerEvents_SinkHelper : _IModelerEvents
    {
        // Summary:
        //     Tracks IConnectionPoint Advise/Unadvise cookie.
        public int m_dwCookie;

        // Summary:
        //     Instantiates a new wrapper object.
        internal _IModelerEvents_SinkHelper()
        {
            // Zero means "not advised". Unadvise needs the cookie that Advise returned, so keep
            // the returned value here for as long as the sink stays connected.
            m_dwCookie = 0;
        }
    }

    // Summary:
    //     A class definition that wraps the IModeler coclass interface and returns
    //     an instance of the interface specified at initialization.
    [ComImport]
    [TypeLibType((short)2)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("Model._IModelerEvents\0\0")]
    [Guid("669F62EF-5245-422E-A831-41D9846960B9")]
    public class CModelerClass : IModeler, CModeler, _IModelerEvents_Event
    {
        /// <summary>
        /// InternalCall externs on a ComImport class are routed by the runtime to the underlying
        /// COM object. The DispIds must stay equal to those on IModeler, or late-bound calls reach
        /// a different member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void Calc([In][MarshalAs(UnmanagedType.Interface)] IParameters pParam, [In][MarshalAs(UnmanagedType.Interface)] ISpectral pSpectral);

        /// <summary>
        /// SpecialName marks this as the accessor of an indexed COM property. Index is a 16-bit
        /// zone number and, per the interface comment, one-based.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(3)]
        public virtual extern int get_Integrator2([In] short Index);

        /// <summary>
        /// Shares DispId 10 with IModeler.get_Status. IParameters.HyperZones and
        /// ISpectral.get_Status reuse the same DispId numbers, but each number only has meaning
        /// within its own interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(10)]
        public virtual extern short get_Status([In] short Index);
    }

    //
    // Summary:
    //     Commands for Communication Module
    public enum CommCommand
    {
        //
        // Summary:
        //     clears all values in APU and Global
        CommCommand_New = 1,
        //
        // Summary:
        //     Loads APU and Global from file
        CommCommand_Open = 2,
        //
        // Summary:
        //     Saves APU and Global from file
        CommCommand_Save = 3,
        //
        // Summary:
        //     Same as Open
        CommCommand_SaveAs = 4,
        //
        // Summary:
        //     Copies APU and Global from FommReq 0 to FPlatformName
        CommCommand_Copy = 5,
        //
        // Summary:
        //     Copies APU and Global From FPlatform to FommReq 0
        CommCommand_Paste = 6,
        //
        // Summary:
        //     Opens the serial port
        CommCommand_Connect = 7,
        //
        // Summary:
        //     Closes the serial port
        CommCommand_Disconnect = 8,
        //
        // Summary:
        //     Sends and file
        CommCommand_SendFile = 9,
        //
        // Summary:
        //     Receives a file and puts it in APU and Global
        CommCommand_ReceiveFile = 10,
        //
        // Summary:
        //     Displays property box for things
        CommCommand_Properties = 11,
        //
        // Summary:
        //     Displays font box for Monitor
        CommCommand_Font = 12,
        //
        // Summary:
        //     Displays Port Properties
        CommCommand_PortProperties = 13,
        //
        // Summary:
        //     Dispalys the system (build) information
        CommCommand_SysInfo = 14,
    }

    // Summary:
    //     Defines the methods of the IModeler interface.
    [ComImport]
    [TypeLibType((short)(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable))]
    [Guid("512378F6-2241-4D79-AA5F-2589ABDFA5B8")]
    public interface IModeler
    {
        // Summary:
        //     Updates driver simulation model.
        //
        // Parameters:
        //   pParam:
        //     Driver APU parameter set.
        //
        //   pSpectral:
        //     Fluid parameter set.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Calc([In][MarshalAs(UnmanagedType.Interface)] IParameters pParam, [In][MarshalAs(UnmanagedType.Interface)] ISpectral pSpectral);

        //
        // Summary:
        //     Gets second stage integrator value.
        //
        // Parameters:
        //   Index:
        //     Zone number. 1-based.
        //
        // Returns:
        //     The second stage integrator value.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        [SpecialName]
        int get_Integrator2([In] short Index);

        // Summary:
        //     Gets pump operation state.
        //
        // Parameters:
        //   Index:
        //     One-based hyperzone or simulator zone index.
        //
        // Returns:
        //     A Short of the pump operation state.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        [SpecialName]
        short get_Status([In] short Index);
    }

    /// <summary>
    /// Dual interface: early-bound callers reach members by vtable slot, which follows declaration
    /// order. Inserting, removing or reordering members here shifts every later slot and sends
    /// calls to the wrong native method, even when the DispIds are unchanged. The same holds for
    /// ISerial and ISpectral.
    /// </summary>
    [ComImport]
    [TypeLibType((short)(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable))]
    [Guid("1D3D4F98-C25F-4491-8FBC-DA7312CC0423")]
    public interface IParameters
    {
        // Summary:
        //     Initializes the parameter collection.
        //
        // Parameters:
        //   pSerial:
        //     Serial communication
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Init([In][MarshalAs(UnmanagedType.Interface)] ISerial pSerial);

        // Summary:
        //     Zone currently being simulated.
        [DispId(2)]
        int HyperZone
        {
            // The getter and setter share DispId 2 so that IDispatch sees them as one property,
            // with propget and propput.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(2)]
            get;
            // A setter on a dual interface takes its own vtable slot directly after the getter, so
            // the pair must stay in this order.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(2)]
            [param: In]
            set;
        }

        //
        // Summary:
        //     Reads vector of datatype between serial and hyperzone
        //
        // Parameters:
        //   ReadType:
        //     Data type to read.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void ReadAPU([In] eAPUInfo ReadType);

        //
        // Summary:
        //     Reads vector of datatype between hyperzone and serial
        //
        // Parameters:
        //   WriteType:
        //     Data type to write.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void WriteAPU([In] eAPUInfo WriteType);

        //
        // Summary:
        //     Reads binary or text file to hyperzone parameter arrays.
        //
        // Parameters:
        //   Filename:
        //     Complete pathname of the simulator file to read.
        //
        //   CurrentZone:
        //     One-based simulator zone to import values to.
        //
        //   get_all:
        //     Nonzero = Global and Input is written. Zero = only Input.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        void ReadFile([In][MarshalAs(UnmanagedType.BStr)] string Filename, [In] ref int CurrentZone, [In] int get_all);

        //
        // Summary:
        //     Writes binary file of simulator parameters.
        //
        // Parameters:
        //   Filename:
        //     Complete pathname of the simulator file to write. The file type should be represented
        //     by the *.txt due to the extra text data.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        void WriteFile([In][MarshalAs(UnmanagedType.BStr)] string Filename);

        //
        // Summary:
        //     Allows direct access to APU Memory
        [IndexerName("Value")]
        [DispId(7)]
        object this[[In][MarshalAs(UnmanagedType.BStr)] string ID] { [MethodImpl(MethodImplOptions.InternalCall)][DispId(7)][return: MarshalAs(UnmanagedType.Struct)]
            get;[MethodImpl(MethodImplOptions.InternalCall)][DispId(7)][param: In][param: MarshalAs(UnmanagedType.Struct)]
            set; }

        // Summary:
        //     Gets number of APU parameters.
        [DispId(8)]
        short Count
        {
            // The count is a 16-bit short, so at most 32767 parameters can be reported.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(8)]
            get;
        }

        //
        // Summary:
        //     Gets tag ID associated with the I/O item.
        //
        // Parameters:
        //   Index:
        //     Zero-based Simulator Subscriber Item.
        //
        // Returns:
        //     The tag ID associated with the I/O item.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName]
        string get_ID([In] short Index);

        // Summary:
        //     Gets array of total dynamic hyperzones available in the IOS system.
        [DispId(10)]
        object HyperZones
        {
            // UnmanagedType.Struct marshals the value as a VARIANT. The caller receives a boxed
            // object, usually an array, and must check its runtime type before casting.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(10)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            // The value is passed back as a VARIANT, so it must be a type the COM marshaler can
            // convert, such as an array or a primitive.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(10)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Struct)]
            set;
        }

        //
        // Summary:
        //     Gets array of simulator dynamic zones.
        //
        // Parameters:
        //   HyperZone:
        //     One-based simulator hyperzone.
        //
        // Returns:
        //     Array of simulator dynamic zones.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [SpecialName]
        object get_Zones([In] int HyperZone);
        /// <summary>
        /// The put half of the indexed Zones property. It must keep DispId 11 and sit directly
        /// after get_Zones to keep its vtable slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        [SpecialName]
        void set_Zones([In] int HyperZone, [In][MarshalAs(UnmanagedType.Struct)] object pVal);

        //
        // Summary:
        //     Reads binary file of simulator parameters.
        //
        // Parameters:
        //   Filename:
        //     Complete pathname of the simulator file to read.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        void ReadBinFile([In][MarshalAs(UnmanagedType.BStr)] string Filename);

        //
        // Summary:
        //     Writes binary file of simulator parameters.
        //
        // Parameters:
        //   Filename:
        //     Complete pathname of the simulator file to write. The file type should be represented
        //     by the *.cim or *.cba file extensions.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        void WriteBinFile([In][MarshalAs(UnmanagedType.BStr)] string Filename);

        // Summary:
        //     Gets number of hyperzones.
        [DispId(14)]
        int NumHyperZones
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(14)]
            get;
        }

        // Summary:
        //     Gets number of dynamic zones.
        [DispId(15)]
        int NumZones
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(15)]
            get;
        }

        //
        // Summary:
        //     Assigns a zone to a hyperzone.
        //
        // Parameters:
        //   HyperZoneNum:
        //     One-based hyperzone to assign the zone to.
        //
        //   ZoneNum:
        //     One-based zone to assign to the hyperzone.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        void HyperZoneAssign([In] short HyperZoneNum, [In] short ZoneNum);

        //
        // Summary:
        //     Reads binary or text file to zone parameters[].
        //
        // Parameters:
        //   Filename:
        //     Complete pathname of the simulator file to read.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        void ReadFileZone([In][MarshalAs(UnmanagedType.BStr)] string Filename);

        //
        // Summary:
        //     Writes binary file of zone parameters .
        //
        // Parameters:
        //   Filename:
        //     Complete pathname of the simulator file to write. The file type should be represented
        //     by the *.txt file extension.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        void WriteFileZone([In][MarshalAs(UnmanagedType.BStr)] string Filename);

        //
        // Summary:
        //     Initializes required APU default variables.
        //
        // Parameters:
        //   usage:
        //     Hyperzone usage.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        void SetDefaults([In] eHyperzoneUsage usage);
        /// <summary>
        /// Returns a VARIANT for the default value of the named APU ID. The caller must inspect the
        /// boxed type before using it.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        [SpecialName]
        object get_Default_Fence([In][MarshalAs(UnmanagedType.BStr)] string ID);
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        [SpecialName]
        object get_Default_Buried([In][MarshalAs(UnmanagedType.BStr)] string ID);

        // Summary:
        //     Gets and sets Simulator COM mode.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        [SpecialName]
        short get_COM_Mode();
        /// <summary>
        /// The setter takes eCOM_Mode but the getter returns a raw short. Reading the mode back
        /// therefore needs a cast to eCOM_Mode to compare it with a value that was set.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        [SpecialName]
        void set_COM_Mode([In] eCOM_Mode pVal);
        /// <summary>
        /// Declared after the COM_Mode pair, so it holds the last vtable slot of IParameters.
        /// Moving it above those accessors shifts their slots.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        [SpecialName]
        object get_Default_Network([In][MarshalAs(UnmanagedType.BStr)] string ID);
    }

    [ComImport]
    [TypeLibType((short)(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable))]
    [Guid("6B9846A3-4496-4C15-AB76-B65A4795F462")]
    public interface ISerial
    {
        // Summary:
        //     Gets a collection of available communication ports
        [DispId(1)]
        object AvailablePorts
        {
            // Read-only VARIANT. Its element type is decided by the component, so inspect it
            // before casting.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
        }

        // Summary:
        //     Gets or sets the communication port to use in communications
        [DispId(2)]
        object CommPort
        {
            // CommPort is a VARIANT in both directions. Pass a value of the same kind that the
            // getter yields, so the component can interpret it.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(2)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            // The put half of CommPort. It must stay directly after the getter to keep its vtable
            // slot.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(2)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Struct)]
            set;
        }

        //
        // Summary:
        //     Gets or sets the baud, parity, data bits, and stop bits to use when the FCommPort
        //     is opened.
        [DispId(3)]
        string Settings
        {
            // Settings is transferred as a BSTR. Its text format is defined by the component and
            // is not checked on the managed side.
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(3)]
            get;
            // The put half of Settings. It must stay directly after the getter to keep its vtable
            // slot.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(3)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// With no MarshalAs, a bool on a COM interface is marshaled as VARIANT_BOOL. The call can
        /// therefore return false instead of throwing, so callers need to check the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        bool Open();

        // Summary:
        //     Closes the communication port
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        void Close();

        //
        // Summary:
        //     Writes a bstr to the serial port.
        //
        // Parameters:
        //   WriteStr:
        //     String to write to serial port.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        void Write([In][MarshalAs(UnmanagedType.BStr)] string WriteStr);

        //
        // Summary:
        //     Reads any incoming bytes on the serial port.
        //
        // Parameters:
        //   Bytes:
        //     Array of bytes read.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        void Read([MarshalAs(UnmanagedType.Struct)] out object Bytes);

        //
        // Summary:
        //     Queries the device but only reads until LookupStr found in byte stream is satisfied.
        //     This call is stopped after the predetermined timeout. The Query basically converts
        //     the asynchronous communication protocol used in this implementation to a synchronous
        //     type.
        //
        // Parameters:
        //   WriteStr:
        //     String to write to serial port.
        //
        //   LookupStr:
        //     String to search for in incoming data.
        //
        //   ReadBytes:
        //     Converted synchronous data.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void Query([In][MarshalAs(UnmanagedType.BStr)] string WriteStr, [In][MarshalAs(UnmanagedType.BStr)] string LookupStr, [MarshalAs(UnmanagedType.Struct)] out object ReadBytes);

        //
        // Summary:
        //     Sends stream of bytes to the I/O processor
        //
        // Parameters:
        //   WriteStr:
        //     String to write to serial port.
        //
        //   NumStreamBytes:
        //     Number of bytes to read.
        //
        //   ID:
        //     PMC Id for start of data stream.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        void Stream([In][MarshalAs(UnmanagedType.BStr)] string WriteStr, [In] int NumStreamBytes, [In] int ID);

        // Summary:
        //     Shuts down this class
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        void Shutdown();

        //
        // Summary:
        //     Queries the device but only reads until LookupStr found in byte stream is satisfied.
        //     This call is stopped after the predetermined timeout. The Query basically converts
        //     the asynchronous communication protocol used in this implementation to a synchronous
        //     type.
        //
        // Parameters:
        //   WriteStr:
        //     String to write to serial port.
        //
        //   LookupStr:
        //     String to search for in incoming data.
        //
        //   ReadBytes:
        //     Converted synchronous data.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        void QueryText([In][MarshalAs(UnmanagedType.BStr)] string WriteStr, [In][MarshalAs(UnmanagedType.BStr)] string LookupStr, [MarshalAs(UnmanagedType.Struct)] out object ReadBytes);
    }

    [ComImport]
    [TypeLibType((short)(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable))]
    [Guid("4C005844-5221-41CC-B047-7A8B95B87B05")]
    public interface ISpectral
    {
        // Summary:
        //     Initializes the spectral data using ISerial.
        //
        // Parameters:
        //   pSerial:
        //     Serial communication
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Init([In][MarshalAs(UnmanagedType.Interface)] ISerial pSerial);

        //
        // Summary:
        //     Sets the state of the live flag
        //
        // Parameters:
        //   DataType:
        //     Two-based database type
        //               4 == Thermophysical Development Data
        //               5 == Thermodynamic Components Collection
        //
        //   Index:
        //     hyperzone index
        [IndexerName("Live")]
        [DispId(2)]
        bool this[[In] eLiveType DataType, [In] short Index] { [MethodImpl(MethodImplOptions.InternalCall)][DispId(2)][param: In]
            set; }

        // Summary:
        //     Saves the fluid data.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Save();

        //
        // Summary:
        //     Loads fluid data.
        //
        // Parameters:
        //   Filename:
        //     File containing fluid data
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void Load([In][MarshalAs(UnmanagedType.BStr)] string Filename);

        //
        // Summary:
        //     Gets or Sets fluid data for specified zone.
        //
        // Parameters:
        //   Index:
        //     One-based array index of the simulator zone to reference.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [SpecialName]
        object get_Data([In] short Index);
        /// <summary>
        /// The put half of the Data property, sharing DispId 5 with get_Data. Index is one-based,
        /// as it is for get_Data.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        [SpecialName]
        void set_Data([In] short Index, [In][MarshalAs(UnmanagedType.Struct)] object pVal);

        // Summary:
        //     Gets state of fluid data save status word.
        //
        // Parameters:
        //   Index:
        //     One-based array index of the simulator zone of the status word to reference.
        //
        // Returns:
        //     The decimal integer representing the current save status of the physical properties.
        //     If the value returned is greater than 0, the fluid properties are properly loaded
        //     into the subscriber zone. Each bit returned refers to a goup of coefficients.
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [SpecialName]
        short get_Status([In] short Index);
        /// <summary>
        /// StatusWord is a 16-bit short, the same width as the value get_Status returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        void SaveOn([In] short StatusWord);

        // Summary:
        //     Gets simulator time.
        //
        // Returns:
        //     The simulator time.
        [DispId(8)]
        string Time
        {
            // Simulator time comes back as a BSTR, not as a DateTime, so callers must parse it
            // themselves.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(8)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
    }
}
