/*
 * Declares the dual COM interface that CBinClass implements, so callers can reach its four methods
 * through the vtable or through IDispatch by DispId.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace DataFile
{


    /// <summary>
    /// This Guid has to match the registered interface for a cast from the COM object to succeed.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("E76270DE-5F41-49D9-8BD1-447652CE00AB")]
    public interface IBin
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Read([In][MarshalAs(UnmanagedType.BStr)] string Filename);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        void Write([In][MarshalAs(UnmanagedType.BStr)] string Filename);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void Add([In] int SourceID, [In] int ID, [In] int VersionID, [MarshalAs(UnmanagedType.Struct), In] object newVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        void Delete([In] int SourceID, [In] int ID, [In] int VersionID);
    }}
