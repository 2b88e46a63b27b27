/*
 * Wraps a COM collection of results keyed by a Class and Object string pair. Add and Remove take
 * that pair, while RemoveByIndex, the indexer and Count work by integer position, and
 * GetEnumerator supports foreach.
 */
namespace zenbeno
{
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("13319976-7512-11D0-8B8D-0000C0FDEBE3"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ResultsClass : IResults, Results, IEnumerable
    {
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Result Add([MarshalAs(UnmanagedType.BStr), In] string Class, [MarshalAs(UnmanagedType.BStr), In] string Object);
        /// <summary>
        /// Remove identifies an entry by the same two strings Add took, while RemoveByIndex drops
        /// one by position. Whether positions start at zero or one is set by the server.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Remove([MarshalAs(UnmanagedType.BStr), In] string Class, [In, MarshalAs(UnmanagedType.BStr)] string Object);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        public virtual extern void RemoveByIndex([In] int Index);
        [DispId(0)]
        public virtual extern Result this[[In] int Index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Each read of Count is a fresh call to the server, not a cached value.
        /// </summary>
        [DispId(3)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
