/*
 * Declares enums and COM class wrappers that managed code uses to reach universe, variable and
 * window objects held by a COM server. Each of the six __MIDL___MIDL_itf_Zenbeno enums has a
 * readable twin, such as enumWindowState or enumScheduleMode, with the same members and values, so
 * casting through int maps one onto the other unchanged. The classes have no managed bodies: every
 * method is extern, and the runtime forwards each call to the COM object created from the class
 * GUID. The three collection classes expose an item getter at dispatch id 0 and an enumerator at
 * dispatch id -4, so callers can index them or use foreach.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace zenbeno
{
    /// <summary>
    /// FHidden keeps the type out of type-library browsers. Because the values match
    /// enumWindowState, casting Maximized, which is 3, through int gives enumWindowState.Maximized.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum __MIDL___MIDL_itf_Zenbeno_0000_0001
    {
        Normal = 1,
        Minimized = 2,
        Maximized = 3
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum __MIDL___MIDL_itf_Zenbeno_0000_0002
    {
        /// <summary>
        /// Values here start at 0, unlike most enums in this file, so a default-initialized field
        /// of this type holds UserMode.
        /// </summary>
        UserMode = 0,
        RepositoryMode = 1,
        RepositoryModeNoOverwrite = 2
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum __MIDL___MIDL_itf_Zenbeno_0000_0003
    {
        Enabled = 1,
        Disabled = 2,
        Removed = 3
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum __MIDL___MIDL_itf_Zenbeno_0000_0004
    {
        Once = 1,
        Hourly = 2,
        Daily = 3,
        Weekly = 4,
        Monthly = 5,
        Every = 6,
        UserDefined = 7
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum __MIDL___MIDL_itf_Zenbeno_0000_0005
    {
        ExpDbase = 1,
        ExpExcel = 2,
        ExpLotus = 3,
        ExpAsciiTab = 4,
        ExpAsciiCSV = 5
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum __MIDL___MIDL_itf_Zenbeno_0000_0006
    {
        /// <summary>
        /// OperatorNone is 0, so an unset operator value of this type means no operator. The other
        /// three start at 1.
        /// </summary>
        OperatorNone = 0,
        OperatorUnion = 1,
        OperatorIntersection = 2,
        OperatorMinus = 3
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum enumCommandState
    {
        Enabled = 1,
        Disabled = 2,
        Removed = 3
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum enumConvertToType
    {
        ExpDbase = 1,
        ExpExcel = 2,
        ExpLotus = 3,
        ExpAsciiTab = 4,
        ExpAsciiCSV = 5
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum enumImportExportMode
    {
        UserMode = 0,
        RepositoryMode = 1,
        RepositoryModeNoOverwrite = 2
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum enumQueryOperator
    {
        OperatorNone = 0,
        OperatorUnion = 1,
        OperatorIntersection = 2,
        OperatorMinus = 3
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum enumScheduleMode
    {
        Once = 1,
        Hourly = 2,
        Daily = 3,
        Weekly = 4,
        Monthly = 5,
        Every = 6,
        UserDefined = 7
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum enumWindowState
    {
        Normal = 1,
        Minimized = 2,
        Maximized = 3
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum tagBoHTMLLayoutOutput
    {
        /// <summary>
        /// Values run from 0 to 3. A default-initialized field therefore selects
        /// eBOHTMLLayoutWholeReport.
        /// </summary>
        eBOHTMLLayoutWholeReport = 0,
        eBOHTMLLayoutCutSections = 1,
        eBOHTMLLayoutBoth = 2,
        eBOHTMLLayoutPage = 3
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum tagBoHTMLSectionType
    {
        eBOSectionAsHTML = 0,
        eBOSectionAsXML = 1
    }

    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum tagBoHTMLVersion
    {
        eBOHTML3_2 = 0,
        eBOHTML4_0 = 1
    }

    /// <summary>
    /// ComImport with FCanCreate means that new UniversesClass() asks COM to create the object
    /// registered under this GUID. No managed code runs for its members.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [System.Runtime.InteropServices.Guid("45F22556-7861-11D1-8BF9-0000C0FDEBE3")]
    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class UniversesClass : IUniverses, Universes, IEnumerable
    {
        /// <summary>
        /// SpecialName with dispatch id 0 makes this the default member, so late-bound callers that
        /// index the collection reach this getter. Index and Repository are marshaled as VARIANTs,
        /// and the server decides what they select. Repository is optional and may be left out.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        public virtual extern Universe get__Item([MarshalAs(UnmanagedType.Struct)] object Index, [MarshalAs(UnmanagedType.Struct), Optional] object Repository);

        /// <summary>
        /// Dispatch id -4 is the new-enum id. The server hands back an IEnumVARIANT, and the custom
        /// marshaler wraps it as an IEnumerator so that foreach can walk the collection.
        /// FRestricted hides the member from direct scripting use.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    [System.Runtime.InteropServices.ClassInterface(ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("EE9A2183-5F08-11D0-AF14-00A0C912DCDC")]
    [ComImport()]
    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class VariableClass : IVariable, Variable
    {
        /// <summary>
        /// Delete takes no arguments and returns nothing. The call goes straight to the COM object
        /// behind this wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void Delete();

        /// <summary>
        /// The index is passed as a BSTR, not as a VARIANT like the collection indexers. FHidden
        /// keeps this member out of browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(19)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetValueByIndex([MarshalAs(UnmanagedType.BStr)] string strIndex);
    }

    [System.Runtime.InteropServices.Guid("EE9A2181-5F08-11D0-AF14-00A0C912DCDC")]
    [ComImport()]
    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterface(ClassInterfaceType.None)]
    public class VariablesClass : IVariables, Variables, IEnumerable
    {
        /// <summary>
        /// VarName is marshaled as a BSTR. The result is the server's Variable interface for the
        /// entry it added.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Variable Add([MarshalAs(UnmanagedType.BStr)] string VarName);

        /// <summary>
        /// This is the default member at dispatch id 0, like the universe getter, but it takes only
        /// an Index VARIANT and no repository argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Variable get__Item([MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// The same enumerator pattern as in UniversesClass lets foreach over a VariablesClass
        /// yield the server's items.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// The wrapper declares only Close and Activate, at dispatch ids 9 and 10. Other members come
    /// through the interfaces it implements.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [System.Runtime.InteropServices.Guid("BBCAFDF7-6228-11D0-8B78-0000C0FDEBE3")]
    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class WindowClass : IWindow, Window
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void Close();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void Activate();
    }

    [ComImport()]
    [System.Runtime.InteropServices.ClassInterface(ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("BBCAFDF5-6228-11D0-8B78-0000C0FDEBE3")]
    [System.Runtime.InteropServices.TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class WindowsClass : IWindows, Windows, IEnumerable
    {
        /// <summary>
        /// This getter is the default member at dispatch id 0. The Index VARIANT is passed to the
        /// server, which chooses the Window that is returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        public virtual extern Window get__Item([MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// The marshaler turns the server's IEnumVARIANT into an IEnumerator, so foreach over a
        /// WindowsClass enumerates its windows.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern IEnumerator GetEnumerator();
    }
}
