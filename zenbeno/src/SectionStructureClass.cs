/*
 * Wraps a COM section structure that can delete itself or insert a sub-section keyed by a
 * DocumentVariable, returning the new SectionStructure.
 */
namespace zenbeno
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("0640B8A6-04EF-11D2-A58E-0000C0EAEBE3"), ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class SectionStructureClass : ISectionStructure, SectionStructure
    {
        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Delete();
        /// <summary>
        /// MasterVar crosses as an interface pointer rather than a VARIANT, so it must be typed as
        /// DocumentVariable.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SectionStructure InsertSubSectionStructure([In, MarshalAs(UnmanagedType.Interface)] DocumentVariable MasterVar);
    }
}
