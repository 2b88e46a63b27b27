/*
 * A late-bound COM document object seen from managed code. Each member carries a DispId. The
 * runtime sends every property access and method call through IDispatch::Invoke with that number,
 * and the work is done in the COM server. The interface has no CoClass, so it cannot be created
 * with new; callers get an instance back from the server. Properties hold document metadata and
 * settings. Methods drive saving, printing, refresh, formula evaluation and HTML, PDF or XML
 * export. Optional arguments travel as VARIANTs, and several methods return extra results through
 * ref or out parameters.
 */
namespace zenbeno
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using stdole;

    /// <summary>
    /// The GUID identifies the interface and must match the server's definition.
    /// InterfaceIsIDispatch means no vtable slots are used, so the order of members here has no
    /// effect on binding. Only each DispId does, which is why the numbers must not be changed.
    /// </summary>
    [ComImport, Guid("A2AD6F05-5766-11D0-AF14-00A0C912DCDC"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDocument
    {
        /// <summary>
        /// Getter-only properties such as Application have no put accessor, so assigning to them is
        /// a compile error rather than a failed call at run time.
        /// </summary>
        [DispId(1)]
        Application Application { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }
        /// <summary>
        /// Parent comes back as a plain object, so the caller must cast it to whatever interface
        /// the returned COM object supports.
        /// </summary>
        [DispId(2)]
        object Parent { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; }
        [DispId(3)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; }
        [DispId(4)]
        string FullName { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] get; }
        [DispId(5)]
        string Path { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; }
        /// <summary>
        /// A getter and setter share one DispId, and Invoke tells them apart by its property-get or
        /// property-put flag. So both accessor attributes must carry the property's number, as
        /// Author uses 6 for both directions.
        /// </summary>
        [DispId(6)]
        string Author { [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] set; }
        [DispId(7)]
        string Comments { [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] set; }
        [DispId(8)]
        string Subject { [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] set; }
        [DispId(9)]
        string Title { [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] set; }
        /// <summary>
        /// Dates arrive as strings rather than DateTime values, so any parsing is left to the
        /// caller.
        /// </summary>
        [DispId(13)]
        string LastPrintDate { [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] get; }
        [DispId(14)]
        string LastSaveDate { [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] get; }
        [DispId(15)]
        bool Saved { [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] get; }
        /// <summary>
        /// DispIds mix decimal and hex notation. 0x10 is 16, directly after Saved at 15, and
        /// IsAddIn's 20 is 0x14, between 0x13 and 0x15. Compare by value when checking a new member
        /// for a clash.
        /// </summary>
        [DispId(0x10)]
        string Keywords { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)] set; }
        [DispId(0x12)]
        Variables Variables { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)] get; }
        [DispId(0x13)]
        bool AutoRefreshWhenOpening { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)] set; }
        [DispId(20)]
        bool IsAddIn { [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] set; }
        [DispId(0x15)]
        Report ActiveReport { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)] get; }
        [DispId(0x16)]
        bool PartialResults { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)] get; }
        [DispId(0x17)]
        BoInstallStatus Installed { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)] set; }
        [DispId(0x19)]
        bool DesiredFormatVersion41 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)] set; }
        /// <summary>
        /// ComAliasName records the type library alias of the enum for tools reading the metadata.
        /// The value that is marshalled is still the BoHTMLVersion enum.
        /// </summary>
        [DispId(0x37), ComAliasName("zenbeno.BoHTMLVersion")]
        BoHTMLVersion HTMLVersion { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] set; }
        [DispId(0x38)]
        bool EmbedStyleSheet { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)] set; }
        [DispId(0x39)]
        string Locale { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)] get; }
        [DispId(0x3f)]
        string CUID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3f)] get; }
        [DispId(0x40)]
        DocumentVariables DocumentVariables { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x40)] get; }
        [DispId(0x41)]
        DataProviders DataProviders { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x41)] get; }
        /// <summary>
        /// InternalCall with PreserveSig marks these as runtime-provided stubs with no managed
        /// body. Calling one dispatches to the COM server, and nothing in this assembly runs.
        /// </summary>
        [DispId(0x1a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Activate();
        /// <summary>
        /// UnmanagedType.Struct sends the argument as a VARIANT. Because it is Optional, a C#
        /// caller may omit it; the compiler then passes Type.Missing, which reaches the server as a
        /// parameter marked not supplied.
        /// </summary>
        [DispId(0x1b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Close([MarshalAs(UnmanagedType.Struct), Optional] object closeOption);
        [DispId(0x1c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PrintOut([MarshalAs(UnmanagedType.Struct), Optional] object PrinterName);
        [DispId(0x1d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PrintDialog();
        /// <summary>
        /// DispId(30) is 0x1e, which fits between PrintDialog at 0x1d and Save at 0x1f.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(30)]
        void Refresh();
        [DispId(0x1f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Save();
        /// <summary>
        /// Both arguments are optional VARIANTs, so SaveAs may be called with none, either or both.
        /// A named argument lets a caller pass ForAllUsers alone while FileName goes as missing.
        /// </summary>
        [DispId(0x20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SaveAs([MarshalAs(UnmanagedType.Struct), Optional] object FileName, [MarshalAs(UnmanagedType.Struct), Optional] object ForAllUsers);
        /// <summary>
        /// FHidden only hides the member from type library browsers. It stays callable exactly like
        /// the visible members.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x21), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void Send([MarshalAs(UnmanagedType.Struct), Optional] object User, [MarshalAs(UnmanagedType.Struct), Optional] object StoreGeneratedHTML, [MarshalAs(UnmanagedType.Struct), Optional] object HTMLLayout, [MarshalAs(UnmanagedType.Struct), Optional] object CategoryList, [MarshalAs(UnmanagedType.Struct), Optional] object ExchangeMode, [MarshalAs(UnmanagedType.Struct), Optional] object ExchangeDomain);
        /// <summary>
        /// The result is a VARIANT, so it arrives as an object whose runtime type depends on what
        /// the server places in it. The formula travels as a BSTR, and EvaluationMode may be left
        /// out.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x22)]
        object Evaluate([MarshalAs(UnmanagedType.BStr)] string Formula, [MarshalAs(UnmanagedType.Struct), Optional] object EvaluationMode);
        /// <summary>
        /// After FileName come eleven optional VARIANTs, matched by position in the dispatch call.
        /// Named arguments spare the caller from filling earlier slots with Type.Missing to reach
        /// HTMLLayout.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x23)]
        int ExportSheetsAsHtml([MarshalAs(UnmanagedType.BStr)] string FileName, [MarshalAs(UnmanagedType.Struct), Optional] object SheetsName, [MarshalAs(UnmanagedType.Struct), Optional] object Graphs, [MarshalAs(UnmanagedType.Struct), Optional] object Borders, [MarshalAs(UnmanagedType.Struct), Optional] object Background, [MarshalAs(UnmanagedType.Struct), Optional] object Foreground, [MarshalAs(UnmanagedType.Struct), Optional] object Font, [MarshalAs(UnmanagedType.Struct), Optional] object FreeForm, [MarshalAs(UnmanagedType.Struct), Optional] object Frames, [MarshalAs(UnmanagedType.Struct), Optional] object AutoRefreshTime, [MarshalAs(UnmanagedType.Struct), Optional] object ZenbeNoDoc, [MarshalAs(UnmanagedType.Struct), Optional] object HTMLLayout);
        [DispId(0x24), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void WebISave(short Type);
        /// <summary>
        /// hasGeneratedHTML is passed by reference, so the server can write into the caller's
        /// variable alongside the VARIANT it returns. C# requires the variable to be assigned
        /// before the call.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x25), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        object GetHTMLPage([MarshalAs(UnmanagedType.BStr)] string HTMLPath, [MarshalAs(UnmanagedType.BStr)] string BaseURL, ref bool hasGeneratedHTML);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x26)]
        void ExecuteMacro([MarshalAs(UnmanagedType.BStr)] string MacroName);
        /// <summary>
        /// Only DocId is by reference, so it is the single integer that can come back changed;
        /// DocDate, CreatorId and RepoId are sent one way.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x27), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void SendToDAS([MarshalAs(UnmanagedType.BStr)] string UserIDList, ref int DocId, int DocDate, int CreatorId, int RepoId);
        /// <summary>
        /// MarshalAs Interface returns a COM interface pointer, which the runtime wraps so the
        /// result can be used through the SecurityPrompts type.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(40), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        SecurityPrompts GetSecurityPrompts();
        [DispId(0x29), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ConvertFromReportScript([MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(0x2a), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Execute41CompatibleDAS(int mode);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x2b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int SendToBCSForWebi([MarshalAs(UnmanagedType.BStr)] string ExchangeDomain, [MarshalAs(UnmanagedType.BStr)] string CategoryList, bool StoreGeneratedHTML, int HTMLLayout);
        /// <summary>
        /// Both strings are ref BSTRs. The caller must pass assigned variables, and on return each
        /// may hold a different string written by the server.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x2c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void GetPrivateInfo([MarshalAs(UnmanagedType.BStr)] ref string readPassword, [MarshalAs(UnmanagedType.BStr)] ref string writePassword);
        [DispId(0x2d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ExportAsPDF([MarshalAs(UnmanagedType.BStr)] string FileName);
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x2e)]
        object GetPDFPage([MarshalAs(UnmanagedType.BStr)] string sHTMLPath, [MarshalAs(UnmanagedType.BStr)] string sBaseURL);
        /// <summary>
        /// The enum is passed by value, and the result is again a VARIANT whose content type the
        /// caller must check before casting.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x2f)]
        object GetLink(BoExportType eType);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x30), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void PreparePrompts();
        [return: MarshalAs(UnmanagedType.BStr)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x31)]
        string GetAuditSQL();
        /// <summary>
        /// pnNBPrompts is by reference next to a VARIANT return, which gives the server a second
        /// output channel from one call.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(50), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        object GetPrompts(ref int pnNBPrompts);
        /// <summary>
        /// nRefreshCounter goes by reference, so the server can both read the caller's current
        /// value and overwrite it.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x33), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RefreshState(ref int nRefreshCounter);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x34)]
        ListOfValues GetLov([MarshalAs(UnmanagedType.BStr)] string szVarName);
        /// <summary>
        /// There are ten by-reference parameters; each must be an assigned variable, and each may
        /// hold a server-written value after the call. eHTMLLayout keeps its alias through
        /// ComAliasName, as HTMLVersion does.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x35), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void GetHTMLParams(ref bool bConvertAsGif, ref bool bUseFrames, ref bool bBorders, ref bool bBackgroundColor, ref bool bForegroundColor, ref bool bMapExactFonts, ref bool bFreeFormPlacements, ref int ulAutoRefreshDuration, ref bool bBusinessObjectsDocument, [ComAliasName("zenbeno.BoHTMLLayoutOutput")] ref BoHTMLLayoutOutput eHTMLLayout);
        /// <summary>
        /// Unlike ExportSheetsAsHtml, the first three parameters are required and typed, and
        /// fifteen optional VARIANTs follow. The last eleven match ExportSheetsAsHtml's optional
        /// list in name and order.
        /// </summary>
        [DispId(0x36), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int ExportSheetsAsHtmlEx([MarshalAs(UnmanagedType.BStr)] string FileName, [ComAliasName("zenbeno.BoHTMLSectionType")] BoHTMLSectionType eSectionType, [ComAliasName("zenbeno.BoHTMLVersion")] BoHTMLVersion eHTMLVersion, [MarshalAs(UnmanagedType.Struct), Optional] object bHeaderFooterMarker, [MarshalAs(UnmanagedType.Struct), Optional] object bAccurateFontSize, [MarshalAs(UnmanagedType.Struct), Optional] object bEmbedStyleSheet, [MarshalAs(UnmanagedType.Struct), Optional] object bForBCAPublisher, [MarshalAs(UnmanagedType.Struct), Optional] object SheetsName, [MarshalAs(UnmanagedType.Struct), Optional] object Graphs, [MarshalAs(UnmanagedType.Struct), Optional] object Borders, [MarshalAs(UnmanagedType.Struct), Optional] object Background, [MarshalAs(UnmanagedType.Struct), Optional] object Foreground, [MarshalAs(UnmanagedType.Struct), Optional] object Font, [MarshalAs(UnmanagedType.Struct), Optional] object FreeForm, [MarshalAs(UnmanagedType.Struct), Optional] object Frames, [MarshalAs(UnmanagedType.Struct), Optional] object AutoRefreshTime, [Optional, MarshalAs(UnmanagedType.Struct)] object ZenbeNoDoc, [MarshalAs(UnmanagedType.Struct), Optional] object HTMLLayout);
        /// <summary>
        /// ArrGIFName is an out VARIANT, so it need not be initialised and delivers a second result
        /// beside the return value. ArrSheetsName comes last because optional parameters must
        /// follow all required and out ones.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x3a), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        object ExportDocumentAsXML([MarshalAs(UnmanagedType.BStr)] string GIFPath, [MarshalAs(UnmanagedType.BStr)] string GIFBaseURL, [MarshalAs(UnmanagedType.BStr)] string DocDomain, GraphOutputType GraphType, [MarshalAs(UnmanagedType.Struct)] out object ArrGIFName, [MarshalAs(UnmanagedType.Struct), Optional] object ArrSheetsName);
        /// <summary>
        /// The In attributes mark every argument as sent to the server only, with nothing copied
        /// back. privateX is passed by value as a Private11.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x3b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Private7([In, MarshalAs(UnmanagedType.BStr)] string privateU, [MarshalAs(UnmanagedType.BStr), In] string privateV, [MarshalAs(UnmanagedType.BStr), In] string privateW, [In] Private11 privateX, [In, MarshalAs(UnmanagedType.BStr)] string privateY, [In, MarshalAs(UnmanagedType.BStr)] string privateZ);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x3c)]
        void ExportAsXML([MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Every parameter is required. FolderKind is an enum and Overwrite a plain bool, both
        /// passed by value, while the three strings go as BSTRs.
        /// </summary>
        [DispId(0x3d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SaveToEnterprise([MarshalAs(UnmanagedType.BStr)] string Folder, BoEnterpriseFolderKind FolderKind, [MarshalAs(UnmanagedType.BStr)] string CategoryList, [MarshalAs(UnmanagedType.BStr)] string PersonalCategoryList, bool Overwrite);
        [DispId(0x3e), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SaveToEnterpriseDialog();
    }
}
