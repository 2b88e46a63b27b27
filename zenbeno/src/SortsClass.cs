/*
 * Wraps a COM collection of sort entries. Add creates one from a Class and Object string pair plus
 * a direction flag, Remove and the default member work by integer, and GetEnumerator supports
 * foreach.
 */
namespace zenbeno
{
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("AD9F1E61-7AB5-11D0-AF14-00A0C912DCDC"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport, ClassInterface(ClassInterfaceType.None)]
    public class SortsClass : ISorts, Sorts, IEnumerable
    {
        /// <summary>
        /// Remove takes an int named Item, not the string pair that Add takes, so a caller must
        /// know an entry's position to drop it.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In] int Item);
        /// <summary>
        /// Ascending is a required bool, unlike the optional VARIANTs taken elsewhere in the
        /// library.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Sort Add([In, MarshalAs(UnmanagedType.BStr)] string Class, [In, MarshalAs(UnmanagedType.BStr)] string Object, [In] bool Ascending);
        [DispId(0), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Sort get__Item([In] int Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
