/*
 * Declares a COM-imported class with a fixed Guid whose Read, Write, Add and Delete calls the
 * runtime forwards to the COM object, plus a hidden sink type for _IBinEvents.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace DataFile
{


    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IBinEvents_SinkHelper : _IBinEvents
    {
        public int m_dwCookie;

        internal _IBinEvents_SinkHelper()
        {
            m_dwCookie = 0;
        }
    }
    /// <summary>
    /// The string lists source interfaces, each ending in a null, with an extra null closing the
    /// list.
    /// </summary>
    [ComImport]
    [ComSourceInterfaces("DataFile._IBinEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("D2538616-786D-4A55-ACC2-AF303B4F4E8C")]
    public class CBinClass : IBin, CBin, _IBinEvents_Event
    {
        /// <summary>
        /// InternalCall extern methods have no C# body, so each call is routed through COM by its
        /// DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void Read([In][MarshalAs(UnmanagedType.BStr)] string Filename);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void Write([In][MarshalAs(UnmanagedType.BStr)] string Filename);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void Add([In] int SourceID, [In] int ID, [In] int VersionID, [MarshalAs(UnmanagedType.Struct), In] object newVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void Delete([In] int SourceID, [In] int ID, [In] int VersionID);
    }}
