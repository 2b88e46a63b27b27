/*
 * Declares managed wrappers for a COM automation library, along with the enums and the one struct
 * of that library. It holds three ComImport classes, and none of their members has a managed body:
 * the runtime forwards every property, method and event call to the underlying COM object. A
 * caller creates ApplicationClass with new, which activates the COM class by its CLSID. From there
 * the caller reaches documents, logon, macro, script and directory calls, and subscribes to events
 * delivered through the IApplicationEvents source interface. DispIds and enum values cross the COM
 * boundary as plain integers, so they must keep their numbers, although members can be renamed
 * without effect on the COM side.
 */
namespace zenbeno {
    /// <summary>
    /// Because of ComImport and the Guid, new ApplicationClass() runs no managed constructor code.
    /// The runtime creates the COM object registered under that CLSID and throws a COMException if
    /// no such class is registered. ClassInterfaceType.None means no class interface is generated,
    /// so calls are routed through the implemented interfaces. ComSourceInterfaces takes a
    /// null-separated list ended by a double null, so the interface name inside the string must
    /// match IApplicationEvents' full name exactly, or the events cannot be hooked up.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("DCDC6F02-5766-11D0-AF14-00A0C912DCDD")]
    [System.Runtime.InteropServices.ComSourceInterfaces("zenbeno.IApplicationEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class ApplicationClass : IApplication, Application, IApplicationEvents_Event {

        // Properties

        [System.Runtime.InteropServices.DispId(1)]
        public virtual extern Application Application { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The extern get and set go straight to the COM object, so each read or write is a call
        /// across the boundary and no value is cached on the managed side. Late-bound callers find
        /// the property by DispId 5.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        public virtual extern bool Visible { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// This is the same pass-through get/set pair as Visible, bound by DispId 6. Renumbering
        /// either DispId would make late-bound calls reach a different member.
        /// </summary>
        [System.Runtime.InteropServices.DispId(6)]
        public virtual extern bool Interactive { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// The property is get-only, and each read asks the COM object again. The returned
        /// Documents is a runtime-callable wrapper that holds a COM reference until it is collected
        /// or released with Marshal.ReleaseComObject.
        /// </summary>
        [System.Runtime.InteropServices.DispId(7)]
        public virtual extern Documents Documents { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Events

        public virtual extern event IApplicationEvents_DocumentBeforeSaveEventHandler DocumentBeforeSave;
        /// <summary>
        /// Subscribing to one of these events makes the runtime attach a sink to the object's
        /// IApplicationEvents connection point, and unsubscribing detaches it. A handler that stays
        /// attached keeps that connection, and the objects it refers to, alive.
        /// </summary>
        public virtual extern event IApplicationEvents_DocumentOpenEventHandler DocumentOpen;
        public virtual extern event IApplicationEvents_DocumentActivateEventHandler DocumentActivate;
        public virtual extern event IApplicationEvents_DocumentDeactivateEventHandler DocumentDeactivate;
        public virtual extern event IApplicationEvents_DocumentBeforeCloseEventHandler DocumentBeforeClose;
        public virtual extern event IApplicationEvents_DocumentAfterRefreshEventHandler DocumentAfterRefresh;
        public virtual extern event IApplicationEvents_DocumentBeforeRefreshEventHandler DocumentBeforeRefresh;
        /// <summary>
        /// Each event has its own IApplicationEvents_…EventHandler delegate type, so a handler's
        /// parameter list is fixed by that delegate rather than by the usual sender/EventArgs
        /// pattern.
        /// </summary>
        public virtual extern event IApplicationEvents_NewDocumentEventHandler NewDocument;

        // Methods

        [System.Runtime.InteropServices.DispId(25)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Quit();
        /// <summary>
        /// The enum argument is marshalled as a 32-bit integer (I4), so the value sent is the
        /// member's number in BoDirectoryID. For example, boTemplateDirectory is the third member
        /// and goes over as 2. The path comes back as a BSTR and arrives as a managed string.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(26)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string GetInstallDirectory(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] zenbeno.BoDirectoryID DirectoryID);
        /// <summary>
        /// FileName is typed object and marshalled as a VARIANT, so any COM-compatible value
        /// compiles here. The result comes back as an interface pointer wrapped as Script. FHidden
        /// only keeps the member out of type-library listings; the method is still callable.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispId(27)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern Script OpenScript(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object FileName);
        /// <summary>
        /// This method uses the same VARIANT convention for its argument as OpenScript and returns
        /// nothing. It is hidden from listings.
        /// </summary>
        [System.Runtime.InteropServices.DispId(28)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ReceiveScript(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Name);
        /// <summary>
        /// All four parameters are optional VARIANTs. C# lets trailing ones be left out and sends
        /// them as Type.Missing, which the COM side receives as a "parameter not found" VARIANT,
        /// distinct from an explicit null. For example, LoginAs("u", "p") sends two values and two
        /// missing markers. The bool is the only result.
        /// </summary>
        [System.Runtime.InteropServices.DispId(29)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool LoginAs(
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object User, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Pass, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Offline, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object DomainName);
        /// <summary>
        /// The three shorts are passed by reference, so C# requires each to be assigned before the
        /// call, and the callee can overwrite any of them. Read them only after the call returns,
        /// and check the bool result alongside them.
        /// </summary>
        [System.Runtime.InteropServices.DispId(30)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool GetVersion(
            ref short major, 
            ref short minor, 
            ref short maintenance);
        /// <summary>
        /// The In attribute makes MacroName one-way: the string goes to the COM side as a BSTR, and
        /// nothing is marshalled back.
        /// </summary>
        [System.Runtime.InteropServices.DispId(31)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ExecuteMacro(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string MacroName);
        /// <summary>
        /// All six parameters are strings, so the compiler cannot catch arguments passed in the
        /// wrong order, for example a database name in a user-name slot. Named arguments such as
        /// sUserName: and sDBName: make call sites checkable.
        /// </summary>
        [System.Runtime.InteropServices.DispId(32)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetSecurityPrompt(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sUserName, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sUserPasswordVarName, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sUserPassword, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sDBName, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sDBPasswordVarName, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sDBPassword);
        /// <summary>
        /// DirectoryID has no MarshalAs, but an enum whose underlying type is int marshals as a
        /// 32-bit integer anyway, which matches GetInstallDirectory's I4. bTemporary marshals as a
        /// VARIANT_BOOL, the default for bool in COM calls.
        /// </summary>
        [System.Runtime.InteropServices.DispId(33)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetInstallDirectory(
            zenbeno.BoDirectoryID DirectoryID, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sPath, 
            bool bTemporary);
        /// <summary>
        /// The three strings go across as BSTRs. UnregisterDPVBAProc takes only a procName string,
        /// so a caller that wants to undo a registration later must keep that string.
        /// </summary>
        [System.Runtime.InteropServices.DispId(37)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RegisterDPVBAProc(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string procName, 
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string friendlyName, 
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Description);
        /// <summary>
        /// This method takes the single procName BSTR and returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispId(38)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnregisterDPVBAProc(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string procName);
        /// <summary>
        /// SpecialName together with the get_ prefix is the naming pattern of a property accessor,
        /// so tools may present this as an indexed getter keyed by an int. From C# it is still
        /// called as the method get_Private6(key). The result is a BSTR.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(39)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern string get_Private6(int key);
        /// <summary>
        /// procName is required, and arg1 to arg30 are optional VARIANTs. Trailing ones that are
        /// left out are sent as missing. For example, Run("P", 1, 2) sends two values followed by
        /// 28 missing markers. The result is a VARIANT unboxed to object, so callers must test its
        /// runtime type. Thirty slots is the most this signature can carry.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(40)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object Run(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string procName, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg1, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg2, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg3, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg4, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg5, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg6, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg7, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg8, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg9, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg10, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg11, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg12, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg13, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg14, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg15, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg16, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg17, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg18, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg19, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg20, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg21, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg22, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg23, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg24, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg25, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg26, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg27, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg28, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg29, 
            [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object arg30);
        /// <summary>
        /// The method is hidden and takes two one-way BSTRs. It returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispId(42)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void DeclareToHyperlink(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SubPrototype, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SubDescription);
        /// <summary>
        /// QueryString is typed object and sent as a VARIANT whatever its name suggests. The result
        /// is also a VARIANT, so its managed type is decided by what the COM side puts in it and
        /// must be checked before casting.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(43)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object DoIt(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object QueryString);
        /// <summary>
        /// The result arrives as a VARIANT. A SAFEARRAY inside it becomes a managed array, such as
        /// object[] or string[], so inspect the runtime type before casting or indexing.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(45)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object GetInstalledLanguages();
        /// <summary>
        /// Both arguments are VARIANTs rather than strings, so a non-string value compiles. Any
        /// type check happens on the COM side, and the bool is the only outcome returned.
        /// </summary>
        [System.Runtime.InteropServices.DispId(46)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool ChangePassword(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object oldPass, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object newPass);
        /// <summary>
        /// The method is hidden and takes a BSTR and a 32-bit int in. It returns a VARIANT that
        /// must be type-tested like Run's result.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(48)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object Private9(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string arg1, 
            [System.Runtime.InteropServices.In()] int arg2);
        /// <summary>
        /// This one-argument hidden sibling of Private9 sends one BSTR and gets a VARIANT back.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(49)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object Private10(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string arg1);
        /// <summary>
        /// Unlike LoginAs, every argument here is required and typed: four BSTRs, then two bools
        /// marshalled as VARIANT_BOOL. Because the two bools are adjacent, swapping them still
        /// compiles. Named arguments (ThreeTier:, Offline:) guard against that mistake.
        /// </summary>
        [System.Runtime.InteropServices.DispId(51)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Logon(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string User, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Pass, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string CMS, 
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string mode, 
            bool ThreeTier, 
            bool Offline);
        /// <summary>
        /// The token goes across as a single one-way BSTR, and the outcome comes back as a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispId(52)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool LogonWithToken(
            [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string token);
        [System.Runtime.InteropServices.DispId(53)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool LogonDialog();
    }

    /// <summary>
    /// This is a creatable COM class under its own CLSID, and like ApplicationClass it has no
    /// managed bodies. Its Delete and ApplyStdStyle use DispIds 65540 and 65541, the same numbers
    /// as on CellStructureClass. A late-bound caller can therefore invoke these two on either
    /// object by the same id.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("EE4102D9-074E-11D2-A591-0000C0EAEBE3")]
    public class BlockStructureClass : IBlockStructure, BlockStructure {

        [System.Runtime.InteropServices.DispId(65540)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Delete();
        [System.Runtime.InteropServices.DispId(65541)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ApplyStdStyle();
    }

    /// <summary>
    /// The values are implicit and run from 0 to 5 in declaration order, so boBarLeft = 0 and
    /// boBarPopup = 5. Inserting or reordering a member changes the number sent for every member
    /// after it.
    /// </summary>
    public enum BoBarPosition {
        
        boBarLeft,
        
        boBarTop,
        
        boBarRight,
        
        boBarBottom,
        
        boBarFloating,
        
        boBarPopup,
    }

    /// <summary>
    /// The values are implicit and run from 0 to 2. boBarTypeNormal is 0, so it is also what
    /// default(BoBarType) and an unassigned field hold.
    /// </summary>
    public enum BoBarType {
        
        boBarTypeNormal,
        
        boBarTypeMenuBar,
        
        boBarTypePopup,
    }

    /// <summary>
    /// Numbering starts at 1, so 0, which is the value of default(BoCellValueType) or an unassigned
    /// field, names no member. Enum.IsDefined tells a real member from such a value.
    /// </summary>
    public enum BoCellValueType {
        
        boDocumentVariable = 1,
        
        boOLEObject = 2,
        
        boEmpty = 3,
    }

    /// <summary>
    /// The positive values are single bits (1, 2, 4, 8), so they combine with |. For example,
    /// boCheckNumberOfCube | boCheckAutoTyping = 5. boCheckAll is -1, which has every bit set in
    /// two's complement, so (boCheckAll &amp; x) == x holds for each member. boNoCheck is 0 and
    /// contains no bit.
    /// </summary>
    public enum BoCheckLevel {
        
        boCheckAll = -1,
        
        boNoCheck = 0,
        
        boCheckNumberOfCube = 1,
        
        boCheckColumnsName = 2,
        
        boCheckAutoTyping = 4,
        
        boCheckChangeType = 8,
    }

    /// <summary>
    /// The values run from 1 to 3 with no zero member, so a defaulted variable of this type holds
    /// an unnamed 0.
    /// </summary>
    public enum BoClipboardFormat {
        
        boClipboardFormatText = 1,
        
        boClipboardFormatBitmap = 2,
        
        boClipboardFormatMetafile = 3,
    }

    /// <summary>
    /// The values run from 1 to 3 like BoClipboardFormat, and default(BoCloseOption) is again 0,
    /// which is not a member.
    /// </summary>
    public enum BoCloseOption {
        
        boSaveIfModified = 1,
        
        boDontSave = 2,
        
        boPromptUser = 3,
    }

    /// <summary>
    /// Every value is written out, so reordering these members changes nothing. The numbers
    /// themselves are what the COM side receives and must be kept as they are. They are neither
    /// contiguous nor sorted, so code cannot loop over a range or rely on numeric order. The enum
    /// is hidden from type-library listings but usable from C#.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public enum BoCommandID {
        
        boFileProperties = 32786,
        
        boFilePageSetup = 32792,
        
        boFilePrintPreview = 32793,
        
        boFilePrint = 32794,
        
        boEditDeleteReport = 32815,
        
        boEditLink = 32823,
        
        boInsReport = 32896,
        
        boAnalysisSliceDice = 32939,
        
        boAnalysisDrill = 32941,
        
        boAnalysisTakeSnaphot = 32948,
        
        boToolPreferences = 32961,
        
        boWinNew = 32982,
        
        boTBFileNewWizard = 32986,
        
        boTBFilePrint = 32987,
        
        /// <summary>
        /// These three members count downward in declaration order: boFormulaCancel = 33098,
        /// boFormulaValidate = 33097 and boFormulaEdit = 33096.
        /// </summary>
        boFormulaCancel = 33098,
        
        boFormulaValidate = 33097,
        
        boFormulaEdit = 33096,
        
        boFormulaEditor = 33135,
        
        boConnectedIt = 33196,
        
        boToolPassword = 33205,
        
        boEditDuplicateReport = 33217,
        
        boFormulaDefine = 33250,
        
        boFileNew = 36767,
        
        boFileOpen = 36769,
        
        boFileClose = 36770,
        
        boFileSave = 36771,
        
        boFileSaveAs = 36773,
        
        boFileSaveAll = 36775,
        
        boFileEditStructure = 37154,
        
        boFileSaveOptions = 37155,
        
        boFileNewWithPower = 37157,
        
        boToolLoginAs = 36957,
        
        /// <summary>
        /// The five user-script commands also count down, from 37870 for script 1 to 37866 for
        /// script 5. Script n is therefore 37871 - n; for example, script 3 is 37868.
        /// </summary>
        boScrUserScript1 = 37870,
        
        boScrUserScript2 = 37869,
        
        boScrUserScript3 = 37868,
        
        boScrUserScript4 = 37867,
        
        boScrUserScript5 = 37866,
        
        boFileSendUsers = 39976,
        
        boFileSendServer = 39977,
        
        boFileSendMAPI = 39978,
        
        boFileSendRepository = 40139,
        
        boFileReceiveUsers = 40146,
        
        boFileReceiveRepository = 40148,
        
        boFileReceiveBatch = 40232,
        
        boToolConsole = 39897,
        
        boAnalysisBusinessMiner = 35273,
        
        boAnalysisDrillDown = 44943,
        
        boAnalysisDrillUp = 44945,
        
        boAnalysisExpand = 45142,
        
        boAnalysisCollapse = 45145,
        
        boDataProviders = 38928,
        
        boDataEdit = 38930,
        
        boDataRefresh = 38932,
        
        boToolUniverses = 38981,
        
        boToolListOfValues = 38893,
        
        boToolDimension = 38901,
        
        boQueryUse = 39158,
        
        boQueryView = 39159,
        
        boQueryEdit = 39160,
        
        boQueryEditSQL = 39161,
        
        boLOVUse = 39162,
        
        boLOVEdit = 39163,
        
        boLOVRefresh = 39164,
        
        boUDOUse = 39165,
        
        boSPUse = 39166,
        
        boSPEdit = 39167,
        
        boFreeHandUse = 39168,
        
        boFreeHandEdit = 39169,
        
        boLocalDataUse = 39170,
        
        boLocalDataEdit = 39171,
        
        boFmtAlerters = 34918,
        
        boFmtApplyTemplate = 34920,
        
        boFmtBlockStd = 35104,
        
        boFmtBlockTransformStd = 35105,
        
        boFmtBreak = 34910,
        
        boFmtCell = 34905,
        
        boFmtFilter = 34912,
        
        boFmtSort = 34914,
        
        boFmtVariables = 34916,
        
        boFmtSection = 34768,
        
        boFmtPageBackground = 34772,
        
        boFmtReport = 35106,
        
        boViewPageMode = 34829,
        
        boViewFullScreen = 34831,
        
        boViewStructure = 34837,
        
        boViewOutline = 34842,
        
        boViewGridLines = 34843,
        
        boViewSectionDelimiter = 34845,
        
        boViewPageDelimiter = 34847,
        
        boViewZoom = 34848,
        
        boViewToolbars = 40839,
        
        boViewStatusbar = 41218,
        
        boWinArrangeAll = 40882,
    }

    /// <summary>
    /// The values run from 1 to 3, and 0 is not a member.
    /// </summary>
    public enum BoCommandState {
        
        boEnabled = 1,
        
        boDisabled = 2,
        
        boHidden = 3,
    }

    /// <summary>
    /// The values are explicit, 1 and 2, with no zero member.
    /// </summary>
    public enum BoConnectionType {
        
        boPersonalConnection = 1,
        
        boSharedConnection = 2,
    }

    public enum BoControlType {
        
        boControlButton = 1,
        
        boControlPopup = 2,
    }

    /// <summary>
    /// The values are explicit and run from 1 to 7, so removing one member leaves the others'
    /// numbers unchanged.
    /// </summary>
    public enum BoConvertToType {
        
        boExpDbase = 1,
        
        boExpExcel = 2,
        
        /// <summary>
        /// boExpLotus is hidden from type-library listings but still holds 3. Code and late-bound
        /// callers can pass it like any other member.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibVar(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        boExpLotus = 3,
        
        boExpAsciiTab = 4,
        
        boExpAsciiCSV = 5,
        
        boExpExcel97 = 6,
        
        boExpXML = 7,
    }

    /// <summary>
    /// The values are explicit and run from 0 to 11 in declaration order, so boUserDefinedMinutes
    /// is the zero default.
    /// </summary>
    public enum BoDayDA {
        
        boUserDefinedMinutes = 0,
        
        boUserDefinedHours = 1,
        
        boUserDefinedDays = 2,
        
        boUserDefinedWeekendDays = 3,
        
        boUserDefinedBusinessDays = 4,
        
        boUserDefinedMondays = 5,
        
        boUserDefinedTuesdays = 6,
        
        boUserDefinedWednesdays = 7,
        
        boUserDefinedThursdays = 8,
        
        boUserDefinedFridays = 9,
        
        boUserDefinedSaturdays = 10,
        
        boUserDefinedSunDays = 11,
    }

    /// <summary>
    /// The values are implicit and zero-based (boZenbeNoDirectory = 0 … boAddInsDirectory = 8).
    /// Inserting or reordering a member shifts every value after it and sends calls to the wrong
    /// folder.
    /// </summary>
    public enum BoDirectoryID {
        
        boZenbeNoDirectory,
        
        boDocumentDirectory,
        
        boTemplateDirectory,
        
        boUniverseDirectory,
        
        /// <summary>
        /// boScriptsDirectory is hidden from listings yet still occupies value 4. Deleting it would
        /// make boLocDataDirectory 4 and move each later member down one; for example,
        /// boAddInsDirectory would go from 8 to 7.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibVar(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        boScriptsDirectory,
        
        boLocDataDirectory,
        
        boSharedDataDirectory,
        
        boTemporaryDirectory,
        
        boAddInsDirectory,
    }

    /// <summary>
    /// The values run from 1 to 3, and 0 names no member.
    /// </summary>
    public enum BoDocumentMacroState {
        
        boDocumentContainsMacros = 1,
        
        boDocumentContainsNoMacros = 2,
        
        boDocumentMacrosUnknown = 3,
    }

    /// <summary>
    /// The values are explicit and run from 0 to 2, so boInbox is also the default value.
    /// </summary>
    public enum BoDocumentOrigin {
        
        boInbox = 0,
        
        boEnterpriseFolder = 1,
        
        boScheduler = 2,
    }

    public enum BoEnterpriseFolderKind {
        
        boFolder = 0,
        
        boFavoritesFolder = 1,
    }

    /// <summary>
    /// The values are implicit and run from 0 to 2. The member names mix casings (Bo41Behavior,
    /// boUniqueValues, BoAllValues) and must be spelled exactly as declared.
    /// </summary>
    public enum BoEvaluationMode {
        
        Bo41Behavior,
        
        boUniqueValues,
        
        BoAllValues,
    }

    /// <summary>
    /// The enum is hidden from type-library listings. Its first four members take implicit values 0
    /// to 3.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public enum BoExchangeMode {
        
        boUserMode,
        
        boRepositoryMode,
        
        boRepositoryModeNoOverwrite,
        
        boBroadcastServerMode,
        
        /// <summary>
        /// boDocAgentMode is set to 3, which is also the implicit value of boBroadcastServerMode,
        /// so the two are one value at runtime. == cannot tell them apart, a switch cannot have
        /// case labels for both, and ToString on 3 yields only one of the names. A member added
        /// after this one would get 4.
        /// </summary>
        boDocAgentMode = 3,
    }

    /// <summary>
    /// The values are implicit: BoHTML = 0 and BoPDF = 1.
    /// </summary>
    public enum BoExportType {
        
        BoHTML,
        
        BoPDF,
    }

    /// <summary>
    /// The values are implicit and run from 0 to 2, so boHTMLOnePage is the default.
    /// </summary>
    public enum BoHTMLLayout {
        
        boHTMLOnePage,
        
        boHTMLSectionBySection,
        
        boHTMLBoth,
    }

    /// <summary>
    /// The enum is hidden. Its values are implicit and run from 0 to 3, with eBOHTMLLayoutPage last
    /// at 3.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public enum BoHTMLLayoutOutput {
        
        eBOHTMLLayoutWholeReport,
        
        eBOHTMLLayoutCutSections,
        
        eBOHTMLLayoutBoth,
        
        eBOHTMLLayoutPage,
    }

    /// <summary>
    /// The enum is hidden. Its values are implicit, 0 and 1.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public enum BoHTMLSectionType {
        
        eBOSectionAsHTML,
        
        eBOSectionAsXML,
    }

    /// <summary>
    /// The enum is hidden. Its values are implicit, 0 and 1, so eBOHTML3_2 is the default.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public enum BoHTMLVersion {
        
        eBOHTML3_2,
        
        eBOHTML4_0,
    }

    /// <summary>
    /// The values are implicit and run from 0 to 2, so boNotInstalled is what an unassigned field
    /// holds.
    /// </summary>
    public enum BoInstallStatus {
        
        boNotInstalled,
        
        boInstalled,
        
        boInstalledAndLocked,
    }

    /// <summary>
    /// The values are implicit and run from 0 to 2, with boActiveDocument as the default.
    /// </summary>
    public enum BoMacroIn {
        
        boActiveDocument,
        
        boAllAddIns,
        
        boAllOpenedDocuments,
    }

    /// <summary>
    /// The values are explicit and run from 1 to 6, and 0 names no member.
    /// </summary>
    public enum BoObjectAggregation {
        
        boAggregateBySumObject = 1,
        
        boAggregateByMaxObject = 2,
        
        boAggregateByMinObject = 3,
        
        boAggregateByAvgObject = 4,
        
        boAggregateByCountObject = 5,
        
        boAggregateByNullObject = 6,
    }

    /// <summary>
    /// The values run from 1 to 3 with no zero member.
    /// </summary>
    public enum BoObjectQualification {
        
        boDimension = 1,
        
        boDetail = 2,
        
        boMeasure = 3,
    }

    /// <summary>
    /// The values run from 1 to 6, and default(BoObjectType) is the unnamed 0, not boNullObject,
    /// which is 1.
    /// </summary>
    public enum BoObjectType {
        
        boNullObject = 1,
        
        boNumericObject = 2,
        
        boCharacterObject = 3,
        
        boDateObject = 4,
        
        boBlobObject = 5,
        
        boBlobCharacterObject = 6,
    }

    /// <summary>
    /// The values run from 1 to 3, so ordering comparisons follow the numbers, with boPriorityLow
    /// &lt; boPriorityHigh.
    /// </summary>
    public enum BoPriority {
        
        boPriorityLow = 1,
        
        boPriorityNormal = 2,
        
        boPriorityHigh = 3,
    }

    /// <summary>
    /// Sequential layout keeps the fields in declaration order, and Pack=4 caps alignment at 4
    /// bytes, so the field order must match the native record. In 64-bit code, Value is at offset
    /// 0, Name at 8, vt at 16 and DataType at 20. MultiValued follows at 24, UserPrompt at 28 and
    /// FreeChoice at 32. PossibleValues then sits at 36, because the 8-byte pointer is only aligned
    /// to 4. The three strings are marshalled as BSTRs, which are allocated and freed when the
    /// struct crosses the boundary.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public struct BoPrompt {
        
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string Value;
        
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string Name;
        
        public short vt;
        
        public int DataType;
        
        public int MultiValued;
        
        public int UserPrompt;
        
        public int FreeChoice;
        
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string PossibleValues;
        
        public int LOVObjectID;
        
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string LOVUniverseFileName;
        
        public int LOVRepositoryID;
        
        public int LOVUniverseID;
        
        public int LOVRefreshBeforeUse;
    }

    /// <summary>
    /// The values are implicit and run from 0 to 3, so boOperatorNone is the default.
    /// </summary>
    public enum BoQueryOperator {
        
        boOperatorNone,
        
        boOperatorUnion,
        
        boOperatorIntersection,
        
        boOperatorMinus,
    }

    /// <summary>
    /// The values are implicit and run from 0 to 3, starting with boCell = 0.
    /// </summary>
    public enum BoReportItemType {
        
        boCell,
        
        boTable,
        
        boCrosstab,
        
        boChart,
    }

    /// <summary>
    /// The values are explicit and run from 1 to 7, and 0 is not a member.
    /// </summary>
    public enum BoScheduleMode {
        
        boOnce = 1,
        
        boHourly = 2,
        
        boDaily = 3,
        
        boWeekly = 4,
        
        boMonthly = 5,
        
        boEvery = 6,
        
        boUserDefined = 7,
    }

    /// <summary>
    /// The values are implicit and run from 0 to 3. Each value equals the count spelled in its
    /// name; for example, boTwoLevelsDown = 2.
    /// </summary>
    public enum BoScopeOfAnalysis {
        
        boZeroLevelsDown,
        
        boOneLevelsDown,
        
        boTwoLevelsDown,
        
        boThreeLevelsDown,
    }

    /// <summary>
    /// The enum is hidden. Its values are implicit and run from 0 to 2, so boCustomSort, not
    /// boAscending, is the default.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public enum BoSortOrder {
        
        boCustomSort,
        
        boAscending,
        
        boDescending,
    }

    /// <summary>
    /// The values are implicit and run from 0 to 2, with StdVar first.
    /// </summary>
    public enum BoVarType {
        
        StdVar,
        
        LOVVar,
        
        ListVar,
    }

    /// <summary>
    /// The values are explicit and run from 0 to 2, so boStringVariable is the default.
    /// </summary>
    public enum BoVariableInterpretAs {
        
        boStringVariable = 0,
        
        boNumericVariable = 1,
        
        boDateVariable = 2,
    }

    /// <summary>
    /// The values run from 1 to 3, and default(BoWindowState) is the unnamed 0.
    /// </summary>
    public enum BoWindowState {
        
        boNormal = 1,
        
        boMinimized = 2,
        
        boMaximized = 3,
    }

    /// <summary>
    /// This creatable COM class has its own CLSID and is built like BlockStructureClass. It adds
    /// Clear at DispId 3, and its Delete and ApplyStdStyle share DispIds 65540 and 65541 with that
    /// class.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("EE4102D6-074E-11D2-A591-0000C0EAEBE3")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CellStructureClass : ICellStructure, CellStructure {

        /// <summary>
        /// Clear takes no arguments and returns nothing. It is dispatched by DispId 3, which
        /// differs from the two ids shared with BlockStructureClass.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        [System.Runtime.InteropServices.DispId(65540)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Delete();
        [System.Runtime.InteropServices.DispId(65541)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ApplyStdStyle();
    }
}
