/*
 * Binds a managed class to a COM report object identified by the class GUID. Each member is an
 * extern declaration that the runtime forwards to that object, so behavior, state and call order
 * all live in the COM server. ClassInterfaceType.None means callers reach the members through the
 * implemented interfaces. Strings cross as BSTRs, object parameters cross as VARIANTs, and
 * returned objects arrive as runtime wrappers.
 */
namespace zenbeno
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid lets the runtime create or wrap the COM object by its class
    /// identifier.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("2AE0D397-5F2A-11D0-8B75-0000C0FDEBE3")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ReportClass : IReport, Report
    {
        /// <summary>
        /// DispIds must match the identifiers the server assigns, because late-bound callers reach
        /// members by number rather than by name.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Activate();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        public virtual extern void Delete();
        /// <summary>
        /// TypeLibFuncFlags.FHidden marks members hidden in the type library, so they are left out of
        /// browsers but still callable.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1b), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool _ExportAsDhtml([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Graphs, [Optional, MarshalAs(UnmanagedType.Struct), In] object Borders, [MarshalAs(UnmanagedType.Struct), Optional, In] object Background, [Optional, MarshalAs(UnmanagedType.Struct), In] object Foreground, [Optional, MarshalAs(UnmanagedType.Struct), In] object Font, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FreeForm, [Optional, MarshalAs(UnmanagedType.Struct), In] object Frames, [Optional, MarshalAs(UnmanagedType.Struct), In] object AutoRefreshTime, [Optional, MarshalAs(UnmanagedType.Struct), In] object HTMLLayout, [Optional, MarshalAs(UnmanagedType.Struct), In] object QueryString);
        /// <summary>
        /// Both parameters are optional VARIANTs. An omitted one is passed as Type.Missing, which
        /// the server receives as a missing argument rather than a null.
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void ApplyTemplate([In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [MarshalAs(UnmanagedType.Struct), Optional, In] object StyleAndStructure);
        [DispId(0x12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void AddComplexFilter([MarshalAs(UnmanagedType.Struct), In] object Variable, [In, MarshalAs(UnmanagedType.BStr)] string Formula);
        [DispId(0x17), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Reset();
        /// <summary>
        /// Omitting PrinterName sends a missing VARIANT, which leaves the choice of printer to the
        /// server.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void PrintOut([Optional, In, MarshalAs(UnmanagedType.Struct)] object PrinterName);
        /// <summary>
        /// This export returns nothing, like ExportAsExcel and ExportAsXML, so no success flag
        /// comes back as it does from the bool-returning exports.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x19)]
        public virtual extern void ExportAsPDF([In] [MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Each of the nine optional VARIANTs after FileName can be left out. The hidden
        /// _ExportAsDhtml takes the same list plus QueryString.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
        public virtual extern bool ExportAsHtml([In, MarshalAs(UnmanagedType.BStr)] string FileName, [Optional, MarshalAs(UnmanagedType.Struct), In] object Graphs, [Optional, MarshalAs(UnmanagedType.Struct), In] object Borders, [Optional, MarshalAs(UnmanagedType.Struct), In] object Background, [Optional, MarshalAs(UnmanagedType.Struct), In] object Foreground, [Optional, MarshalAs(UnmanagedType.Struct), In] object Font, [MarshalAs(UnmanagedType.Struct), In, Optional] object FreeForm, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Frames, [Optional, MarshalAs(UnmanagedType.Struct), In] object AutoRefreshTime, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLLayout);
        /// <summary>
        /// The result is an untyped VARIANT, so callers must check its runtime type before casting.
        /// </summary>
        [DispId(0x1d), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object IVGetSectionMap();
        /// <summary>
        /// nPage picks the page, and the three strings pass through as BSTRs. The page comes back
        /// as a VARIANT.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(30)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object IVGetHtmlPage([In] int nPage, [In, MarshalAs(UnmanagedType.BStr)] string callbackResource, [MarshalAs(UnmanagedType.BStr), In] string callbackHyperlink, [MarshalAs(UnmanagedType.BStr), In] string targetFrame);
        /// <summary>
        /// szVirtualPath is a single BSTR. The resource comes back as a VARIANT whose content the
        /// caller must inspect.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1f)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object IVGetResource([In, MarshalAs(UnmanagedType.BStr)] string szVirtualPath);
        [DispId(0x1a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void ExportAsExcel([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// The metafile returns inside a VARIANT, so its managed type depends on what the server
        /// puts there.
        /// </summary>
        [DispId(0x13), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetPageMetafile([In] int PageNumber);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x18)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetPageBOMetafile([In] int PageNumber);
        /// <summary>
        /// All nine values come back through out parameters in one call: shorts for paper size and
        /// scaling, a bool for Portait, and 32-bit integers for the rest.
        /// </summary>
        [DispId(20), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void GetPageFormat(out short PaperSize, out bool Portait, out short Scaling, out int PaperLength, out int PaperWidth, out int MarginLeft, out int MarginTop, out int MarginRight, out int MarginBottom);
        /// <summary>
        /// Takes the same nine values in the same order as GetPageFormat, so a caller can read all
        /// nine, change one and write them back.
        /// </summary>
        [DispId(0x15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetPageFormat([In] short PaperSize, [In] bool Portait, [In] short Scaling, [In] int PaperLength, [In] int PaperWidth, [In] int MarginLeft, [In] int MarginTop, [In] int MarginRight, [In] int MarginBottom);
        /// <summary>
        /// Unlike the hidden getters that return a VARIANT, this one returns a BSTR, which is
        /// marshaled straight into a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x16), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSectionsInfo();
        [DispId(13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool ExportAsRtf([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// nPage selects a single page, as in IVGetHtmlPage. The bool result is the outcome of the
        /// export.
        /// </summary>
        [DispId(0x1c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool ExportAsHtmlPage([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int nPage);
        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool ExportAsText([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(0x20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void ExportAsXML([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// The runtime wraps the returned interface pointer, and the result can be used like any
        /// other Report.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Report Duplicate();
        /// <summary>
        /// Takes no arguments and returns nothing, so any effect is visible only through other
        /// members.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x10)]
        public virtual extern void ForceCompute();
    }
}
