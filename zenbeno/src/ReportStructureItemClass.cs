namespace zenbeno
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Instances come from other objects of the library and are never built with new.
    /// </summary>
    [Guid("0640B8AC-04EF-11D2-A58E-0000C0EAEBE3"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class ReportStructureItemClass : IReportStructureItem, ReportStructureItem
    {
        [DispId(0x10004), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Delete();
        [DispId(0x10005), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void ApplyStdStyle();
    }
}
