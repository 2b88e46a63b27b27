/*
 * Declares a COM document interface so .NET code can activate, close, print, refresh, save and
 * evaluate formulas on a document, and export it to HTML, PDF and XML. No member has a managed
 * body. The runtime's interop layer forwards each call to the COM object and marshals the strings,
 * VARIANTs and by-reference values. None of the methods preserve signatures, so a failing HRESULT
 * surfaces as an exception and each COM retval becomes the managed return value. The interface
 * holds no state of its own.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace zenbeno
{
    /// <summary>
    /// The interface is dual and declares no InterfaceType, so it is bound through the vtable as
    /// well as IDispatch. Member order here must therefore match the COM vtable order after the
    /// IDispatch slots: moving, inserting or removing a member shifts every later slot and calls
    /// the wrong method. The DispIds must also keep matching the type library for late-bound
    /// callers.
    /// </summary>
    [ComImport]
    [Guid("8B588710-35D6-11D2-A8F3-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IDocumentDual
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(26)]
        void Activate();

        /// <summary>
        /// closeOption is an optional VARIANT. When a C# caller omits it, Type.Missing is passed
        /// and reaches the server as a missing-parameter VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(27)]
        void Close([Optional][MarshalAs(UnmanagedType.Struct)] object closeOption);

        /// <summary>
        /// PrinterName is typed object rather than string, so it travels as a VARIANT and can be
        /// left out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(28)]
        void PrintOut([Optional][MarshalAs(UnmanagedType.Struct)] object PrinterName);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(29)]
        void PrintDialog();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(30)]
        void Refresh();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(31)]
        void Save();

        /// <summary>
        /// Both arguments are optional VARIANTs, so either can be omitted independently.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(32)]
        void SaveAs([Optional][MarshalAs(UnmanagedType.Struct)] object FileName, [Optional][MarshalAs(UnmanagedType.Struct)] object ForAllUsers);

        /// <summary>
        /// FHidden hides this method from type-library browsers, but it stays callable. All six
        /// arguments are optional VARIANTs, so a caller can skip any of them while keeping
        /// positions, for example by passing Type.Missing for User and supplying ExchangeDomain.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(33)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void Send([Optional][MarshalAs(UnmanagedType.Struct)] object User, [Optional][MarshalAs(UnmanagedType.Struct)] object StoreGeneratedHTML, [Optional][MarshalAs(UnmanagedType.Struct)] object HTMLLayout, [Optional][MarshalAs(UnmanagedType.Struct)] object CategoryList, [Optional][MarshalAs(UnmanagedType.Struct)] object ExchangeMode, [Optional][MarshalAs(UnmanagedType.Struct)] object ExchangeDomain);

        /// <summary>
        /// Formula goes out as a null-terminated UTF-16 pointer, not a BSTR. The VARIANT result
        /// surfaces as object, so callers must test its runtime type; a VT_EMPTY result becomes
        /// null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(34)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Evaluate([MarshalAs(UnmanagedType.LPWStr)] string Formula, [Optional][MarshalAs(UnmanagedType.Struct)] object EvaluationMode);

        /// <summary>
        /// Only FileName is required, and the eleven VARIANTs after it are optional. The int
        /// returned is the COM retval, passed through unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(35)]
        int ExportSheetsAsHtml([MarshalAs(UnmanagedType.LPWStr)] string FileName, [Optional][MarshalAs(UnmanagedType.Struct)] object SheetsName, [Optional][MarshalAs(UnmanagedType.Struct)] object Graphs, [Optional][MarshalAs(UnmanagedType.Struct)] object Borders, [Optional][MarshalAs(UnmanagedType.Struct)] object Background, [Optional][MarshalAs(UnmanagedType.Struct)] object Foreground, [Optional][MarshalAs(UnmanagedType.Struct)] object Font, [Optional][MarshalAs(UnmanagedType.Struct)] object FreeForm, [Optional][MarshalAs(UnmanagedType.Struct)] object Frames, [Optional][MarshalAs(UnmanagedType.Struct)] object AutoRefreshTime, [Optional][MarshalAs(UnmanagedType.Struct)] object ZenbeNoDoc, [Optional][MarshalAs(UnmanagedType.Struct)] object HTMLLayout);

        /// <summary>
        /// Type is passed as a 16-bit short with no managed range check.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(36)]
        void WebISave(short Type);

        /// <summary>
        /// hasGeneratedHTML is in and out: the caller's value is sent, and whatever the server
        /// writes back replaces it after the call. BaseURL is input only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(37)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetHTMLPage([MarshalAs(UnmanagedType.LPWStr)] string HTMLPath, [In][MarshalAs(UnmanagedType.LPWStr)] string BaseURL, [In][Out] ref bool hasGeneratedHTML);

        /// <summary>
        /// A null MacroName marshals as a null pointer; nothing on the managed side stops it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(38)]
        void ExecuteMacro([MarshalAs(UnmanagedType.LPWStr)] string MacroName);

        /// <summary>
        /// DocId is passed by reference, so any value the server writes is visible to the caller
        /// afterward. The other three ints are input only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(39)]
        void SendToDAS([MarshalAs(UnmanagedType.LPWStr)] string UserIDList, [In][Out] ref int DocId, int DocDate, int CreatorId, int RepoId);

        /// <summary>
        /// The returned interface pointer is wrapped by the runtime as SecurityPrompts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(40)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SecurityPrompts GetSecurityPrompts();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(41)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void ConvertFromReportScript([MarshalAs(UnmanagedType.LPWStr)] string FileName);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(42)]
        void Execute41CompatibleDAS(int mode);

        /// <summary>
        /// Unlike Send, every argument here is required and strongly typed: two strings, a bool
        /// marshalled as VARIANT_BOOL and an int. The int result is the COM retval.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(43)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        int SendToBCSForWebi([MarshalAs(UnmanagedType.LPWStr)] string ExchangeDomain, [MarshalAs(UnmanagedType.LPWStr)] string CategoryList, bool StoreGeneratedHTML, int HTMLLayout);

        /// <summary>
        /// Both strings are in/out BSTRs. The caller's strings are sent, and whatever BSTR the
        /// server leaves in each slot is converted back into a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(44)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void GetPrivateInfo([MarshalAs(UnmanagedType.BStr)][In][Out] ref string readPassword, [MarshalAs(UnmanagedType.BStr)][In][Out] ref string writePassword);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(45)]
        void ExportAsPDF([MarshalAs(UnmanagedType.LPWStr)] string FileName);

        /// <summary>
        /// The page comes back as a VARIANT typed object. Unlike GetHTMLPage, this method reports
        /// no flag back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(46)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetPDFPage([MarshalAs(UnmanagedType.LPWStr)] string sHTMLPath, [MarshalAs(UnmanagedType.LPWStr)] string sBaseURL);

        /// <summary>
        /// eType is passed by value as the BoExportType enum, and the result is an untyped VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(47)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetLink(BoExportType eType);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(48)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void PreparePrompts();

        /// <summary>
        /// The marshaler converts the BSTR return into a managed string and frees the native copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(49)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAuditSQL();

        /// <summary>
        /// pnNBPrompts is a ref int with no In or Out attributes, so it is marshalled in both
        /// directions. Read its updated value after the call along with the VARIANT result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(50)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetPrompts(ref int pnNBPrompts);

        /// <summary>
        /// nRefreshCounter is by reference, so the caller's variable holds whatever the server
        /// writes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(51)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void RefreshState(ref int nRefreshCounter);

        /// <summary>
        /// szVarName goes out as LPWStr, and the returned interface is wrapped as ListOfValues.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(52)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ListOfValues GetLov([MarshalAs(UnmanagedType.LPWStr)] string szVarName);

        /// <summary>
        /// All ten parameters are out, so the caller's initial values are never sent. Each receives
        /// what the server writes: eight bools as VARIANT_BOOL, one int, and eHTMLLayout as the
        /// enum named by its ComAliasName.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(53)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void GetHTMLParams(out bool bConvertAsGif, out bool bUseFrames, out bool bBorders, out bool bBackgroundColor, out bool bForegroundColor, out bool bMapExactFonts, out bool bFreeFormPlacements, out int ulAutoRefreshDuration, out bool bBusinessObjectsDocument, [ComAliasName("zenbeno.BoHTMLLayoutOutput")] out BoHTMLLayoutOutput eHTMLLayout);

        /// <summary>
        /// Takes the same eleven trailing optional VARIANTs as ExportSheetsAsHtml, in the same
        /// order. Before them come three required arguments (FileName, section type, HTML version)
        /// and four extra optional flags, so positional callers must count from the new start.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(54)]
        int ExportSheetsAsHtmlEx([MarshalAs(UnmanagedType.LPWStr)] string FileName, [ComAliasName("zenbeno.BoHTMLSectionType")] BoHTMLSectionType eSectionType, [ComAliasName("zenbeno.BoHTMLVersion")] BoHTMLVersion eHTMLVersion, [Optional][MarshalAs(UnmanagedType.Struct)] object bHeaderFooterMarker, [Optional][MarshalAs(UnmanagedType.Struct)] object bAccurateFontSize, [Optional][MarshalAs(UnmanagedType.Struct)] object bEmbedStyleSheet, [Optional][MarshalAs(UnmanagedType.Struct)] object bForBCAPublisher, [Optional][MarshalAs(UnmanagedType.Struct)] object SheetsName, [Optional][MarshalAs(UnmanagedType.Struct)] object Graphs, [Optional][MarshalAs(UnmanagedType.Struct)] object Borders, [Optional][MarshalAs(UnmanagedType.Struct)] object Background, [Optional][MarshalAs(UnmanagedType.Struct)] object Foreground, [Optional][MarshalAs(UnmanagedType.Struct)] object Font, [Optional][MarshalAs(UnmanagedType.Struct)] object FreeForm, [Optional][MarshalAs(UnmanagedType.Struct)] object Frames, [Optional][MarshalAs(UnmanagedType.Struct)] object AutoRefreshTime, [Optional][MarshalAs(UnmanagedType.Struct)] object ZenbeNoDoc, [Optional][MarshalAs(UnmanagedType.Struct)] object HTMLLayout);

        /// <summary>
        /// Two values come back: the VARIANT return and ArrGIFName, which is out only and holds
        /// whatever the server writes. ArrSheetsName is an optional VARIANT that can be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(58)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ExportDocumentAsXML([MarshalAs(UnmanagedType.LPWStr)] string GIFPath, [MarshalAs(UnmanagedType.LPWStr)] string GIFBaseURL, [MarshalAs(UnmanagedType.LPWStr)] string DocDomain, GraphOutputType GraphType, [Out][MarshalAs(UnmanagedType.Struct)] out object ArrGIFName, [Optional][MarshalAs(UnmanagedType.Struct)] object ArrSheetsName);

        /// <summary>
        /// All six arguments are input only: five strings as LPWStr pointers and privateX as a
        /// Private11 value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(59)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void Private7([In][MarshalAs(UnmanagedType.LPWStr)] string privateU, [In][MarshalAs(UnmanagedType.LPWStr)] string privateV, [In][MarshalAs(UnmanagedType.LPWStr)] string privateW, [In] Private11 privateX, [In][MarshalAs(UnmanagedType.LPWStr)] string privateY, [In][MarshalAs(UnmanagedType.LPWStr)] string privateZ);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(60)]
        void ExportAsXML([MarshalAs(UnmanagedType.LPWStr)] string FileName);

        /// <summary>
        /// Overwrite is marshalled as VARIANT_BOOL. Both category lists are plain required strings
        /// rather than optional VARIANTs, so each must be supplied, and null passes a null pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(61)]
        void SaveToEnterprise([MarshalAs(UnmanagedType.LPWStr)] string Folder, BoEnterpriseFolderKind FolderKind, [MarshalAs(UnmanagedType.LPWStr)] string CategoryList, [MarshalAs(UnmanagedType.LPWStr)] string PersonalCategoryList, bool Overwrite);

        /// <summary>
        /// This is the last vtable slot, so a member added below it leaves every existing slot
        /// where it is.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(62)]
        void SaveToEnterpriseDialog();
    }
}
