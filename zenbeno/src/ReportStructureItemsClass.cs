/*
 * Wraps a COM collection of report structure items. The default member (DispId 0) returns one item
 * by integer index, and GetEnumerator lets foreach walk the collection.
 */
namespace zenbeno
{
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("0640B8A9-04EF-11D2-A58E-0000C0EAEBE3")]
    public class ReportStructureItemsClass : IReportStructureItems, ReportStructureItems, IEnumerable
    {
        [DispId(0), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ReportStructureItem get__Item([In] int Index);
        /// <summary>
        /// DispId -4 is the COM enumeration identifier. The custom marshaler turns the returned
        /// IEnumVARIANT into an IEnumerator, which is what lets the IEnumerable implementation
        /// work.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
