/*
 * Declares managed views of three COM event interfaces and four enums so that .NET code can
 * receive callbacks raised by a COM component. Each interface is marked ComImport with a fixed
 * Guid, and every member carries a DispId, so a dispatch caller identifies each member by its
 * number rather than by its name or position. Event data arrives as VARIANTs mapped to object, as
 * BSTRs, or as short, int, float and bool values. Ref and out parameters let a handler pass values
 * back to whatever raised the event. The enums give every member an explicit value, so reordering
 * members does not renumber them.
 */
namespace Model
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Event interface with 29 callbacks keyed by DispId 1 through 29. The Guid is how COM
    /// identifies this interface, so editing it, or any DispId, breaks the match with the component
    /// that raises these events.
    /// </summary>
    [TypeLibType(((short)(4096)))]
    [Guid("65E3FDA4-5DA7-4D90-9004-5DD9B20D510E")]
    [ComImport()]
    [InterfaceType(((short)(2)))]
    public interface _ISaxCommEvents
    {
        
        /// <summary>
        /// Members with DispId 1 through 18 carry PreserveSig and those from 19 on do not. Keep
        /// each flag as it stands, because it changes how the member's result crosses the COM
        /// boundary.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Receive();
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Click();
        
        /// <summary>
        /// Keycode and Shift are ref, so a handler sees the raised values and may overwrite them.
        /// The updated values travel back to the caller: if a handler sets Keycode to 0, the caller
        /// receives 0.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void KeyDown(
                        [In()]
                        [Out()]
                        ref short Keycode, 
                        [In()]
                        [Out()]
                        ref short Shift);
        
        /// <summary>
        /// Same in/out pattern as KeyDown with a single value. Whatever the handler leaves in
        /// KeyAscii is what the caller reads back.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void KeyPress(
                        [In()]
                        [Out()]
                        ref short KeyAscii);
        
        /// <summary>
        /// Mirrors KeyDown. Both values are readable on entry and may be replaced before return.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void KeyUp(
                        [In()]
                        [Out()]
                        ref short Keycode, 
                        [In()]
                        [Out()]
                        ref short Shift);
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Send();
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CTSChanged();
        
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DSRChanged();
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CarrierChanged();
        
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Ring();
        
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AbortFileTransfer();
        
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FinishFileTransfer();
        
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WaitForFile();
        
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PrepareFile();
        
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartFile();
        
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AbortFile();
        
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FinishFile();
        
        [DispId(18)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void TransferBlock();
        
        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnComm();
        
        /// <summary>
        /// Command arrives by value, but Cancel is out. Every C# implementation must therefore
        /// assign it before returning, and the value it sets, for example true, is what the raiser
        /// receives.
        /// </summary>
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Command(
                        [In()]
                        CommCommand Command, 
                        [Out()]
                        out bool Cancel);
        
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DblClick();
        
        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Hide();
        
        [DispId(23)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Paint();
        
        [DispId(24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Show();
        
        /// <summary>
        /// All four parameters are out, so a handler cannot read the button, shift or coordinates
        /// from them. It must assign each one before returning, as C# requires for out parameters.
        /// </summary>
        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MouseMove(
                        [Out()]
                        out short Button, 
                        [Out()]
                        out short Shift, 
                        [Out()]
                        out float X, 
                        [Out()]
                        out float Y);
        
        /// <summary>
        /// Same out-only signature as MouseMove, with the same obligation to assign all four
        /// values.
        /// </summary>
        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MouseDown(
                        [Out()]
                        out short Button, 
                        [Out()]
                        out short Shift, 
                        [Out()]
                        out float X, 
                        [Out()]
                        out float Y);
        
        /// <summary>
        /// Same out-only signature as MouseMove and MouseDown.
        /// </summary>
        [DispId(27)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MouseUp(
                        [Out()]
                        out short Button, 
                        [Out()]
                        out short Shift, 
                        [Out()]
                        out float X, 
                        [Out()]
                        out float Y);
        
        [DispId(28)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void NewConnection();
        
        [DispId(29)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LookUp();
    }
    
    /// <summary>
    /// Declared with ComInterfaceType.InterfaceIsIDispatch, so calls arrive through IDispatch by
    /// DispId. It has a single callback.
    /// </summary>
    [Guid("20EC85B5-20EC-43F8-8A3E-9614432DD287")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(((short)(4096)))]
    [ComImport()]
    public interface _ISerialEvents
    {
        
        /// <summary>
        /// SaxData is a VARIANT marshaled to object, so its runtime type depends on what the raiser
        /// places in it and must be checked before casting. ID is a 32-bit int passed by value.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DataReady(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object SaxData, 
                        [In()]
                        int ID);
    }
    
    /// <summary>
    /// Eight callbacks. Most push a VARIANT payload plus small by-value numbers to the handler,
    /// while OnSaveFile pulls values out of it.
    /// </summary>
    [TypeLibType(((short)(4096)))]
    [Guid("790D7C92-C234-454E-BCA2-664EE865C99A")]
    [ComImport()]
    [InterfaceType(((short)(2)))]
    public interface _ISpectralEvents
    {
        
        /// <summary>
        /// vSpectral is a VARIANT mapped to object. Nothing in the signature fixes its type, so
        /// inspect it before use.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SpectralReady(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object vSpectral);
        
        /// <summary>
        /// Filename arrives as a BSTR. hrResult is an HRESULT marshaled as int through
        /// UnmanagedType.Error: by the HRESULT convention, 0 means success and any negative value
        /// signals failure.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveComplete(
                        [In()]
                        [MarshalAs(UnmanagedType.BStr)]
                        string Filename, 
                        [In()]
                        bool PARAM, 
                        [In()]
                        [MarshalAs(UnmanagedType.Error)]
                        int hrResult);
        
        /// <summary>
        /// Ref, APD and Noise are 16-bit shorts, so only values from -32768 to 32767 can be carried
        /// here.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RawReady(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object vRaw, 
                        [In()]
                        short Ref, 
                        [In()]
                        short APD, 
                        [In()]
                        short Noise);
        
        /// <summary>
        /// vRaw is an untyped VARIANT payload. Status is a 32-bit int passed by value alongside it.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RawReflReady(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object vRaw, 
                        [In()]
                        int Status);
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RawConfigReady(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object vRaw);
        
        /// <summary>
        /// Direction is reversed from the other callbacks: all three parameters are out. The
        /// handler supplies a BSTR file head, ZONE and FileSeq back to the raiser and must assign
        /// each one before returning.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnSaveFile(
                        [Out()]
                        [MarshalAs(UnmanagedType.BStr)]
                        out string FileHead, 
                        [Out()]
                        out short ZONE, 
                        [Out()]
                        out short FileSeq);
        
        /// <summary>
        /// Same VARIANT-to-object payload pattern as SpectralReady.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StatusReady(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object vStatus);
        
        /// <summary>
        /// Takes no arguments, so it only signals that the event happened.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveEvent();
    }
    
    /// <summary>
    /// Values run from 0 to 4 and are set explicitly. Keep them unchanged, because enums cross the
    /// COM boundary as integers, not as names.
    /// </summary>
    public enum eAPUInfo
    {
        
        ZONE = 0,
        
        PARAM = 1,
        
        APU_PARAM = 2,
        
        BOTH = 3,
        
        HZONE_PARAM = 4,
    }
    
    /// <summary>
    /// Two modes. SIMPLE is 0, so it is also what default(eCOM_Mode) and any unset field of this
    /// type hold.
    /// </summary>
    public enum eCOM_Mode
    {
        
        SIMPLE = 0,
        
        ADVANCED = 1,
    }
    
    /// <summary>
    /// FENCE is 0, so it is what an unassigned field or default(eHyperzoneUsage) yields.
    /// </summary>
    public enum eHyperzoneUsage
    {
        
        FENCE = 0,
        
        BURIED = 1,
        
        NETWORK = 2,
    }
    
    /// <summary>
    /// Values run from 0 to 5. Status uses different casing from its siblings, so refer to it
    /// exactly as written.
    /// </summary>
    public enum eLiveType
    {
        
        SPECTRAL = 0,
        
        RAW = 1,
        
        RAWDB = 2,
        
        RAWREFL = 3,
        
        CONFIG = 4,
        
        Status = 5,
    }
}
