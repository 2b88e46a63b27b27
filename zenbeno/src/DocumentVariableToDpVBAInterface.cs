/*
 * Declares runtime-callable wrappers for COM classes that handle document variables, document
 * collections, and data-provider column and cube collections. Each class is marked ComImport with
 * a CLSID in its Guid, so constructing one asks COM to create that class. Every member is extern:
 * the runtime forwards the call to the COM object and marshals arguments as the MarshalAs
 * attributes state, strings as BSTR and object as VARIANT. The DispId on each member is the
 * dispatch identifier that late-bound callers use, so it has to match the type library. The
 * collection classes expose item access at DispId 0 and enumeration at DispId -4, which lets
 * foreach walk them.
 */
namespace zenbeno
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Collections;

    #region public enum zenbeno.GraphOutputType
    /// <summary>
    /// FHidden marks the enum as hidden in the type library; the numeric values are passed
    /// to COM as is, so they must not be renumbered.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public enum GraphOutputType
    {
        /// <summary>
        /// eBONone is 0, so a GraphOutputType that is default-initialized or never assigned holds
        /// eBONone rather than either of the other two values.
        /// </summary>
        eBONone=0, 
        eBOBinary=1, 
        eBOSeries=2, 
    }
    #endregion

    #region public class zenbeno.DocumentVariableClass
    /// <summary>
    /// Wraps a single document variable. ClassInterfaceType.None means no class interface is
    /// generated, so callers reach the COM object through the interfaces the class implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("5825DB6A-FEC5-11D1-A588-0000C0EAEBE3")]
    public class DocumentVariableClass : IDocumentVariable, DocumentVariable
    {
        /// <summary>
        /// Values takes an argument, which a C# property cannot, so this parameterized getter
        /// appears as a get_ method marked SpecialName. The result is a VARIANT marshalled to
        /// object, so its runtime type depends on what the COM side returns.
        /// </summary>
        [DispId((int)11)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern object get_Values(BoEvaluationMode EvaluationMode);
        [DispId((int)8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Delete();
        /// <summary>
        /// Name, Formula, Qualification and IsDataProviderObject declare only getters, so they are
        /// read-only from managed code. Each read is a call into the COM object rather than a
        /// cached field.
        /// </summary>
        [DispId((int)3)]
        public virtual extern string Name { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId((int)4)]
        public virtual extern string Formula { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId((int)5)]
        public virtual extern BoObjectQualification Qualification { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId((int)6)]
        public virtual extern bool IsDataProviderObject { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
    #endregion

    #region public class zenbeno.DocumentVariablesClass
    /// <summary>
    /// A collection of document variables. Implementing IEnumerable through GetEnumerator lets
    /// foreach iterate it, while Count and the indexer give direct access.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("5825DB67-FEC5-11D1-A588-0000C0EAEBE3")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class DocumentVariablesClass : IDocumentVariables, DocumentVariables, IEnumerable
    {
        /// <summary>
        /// Formula is required and marshalled as a BSTR. Name is an optional VARIANT, so a C#
        /// caller may leave it out. The new variable comes back through the DocumentVariable
        /// interface.
        /// </summary>
        [DispId((int)4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern DocumentVariable Add([MarshalAs(UnmanagedType.BStr)] string Formula, [MarshalAs(UnmanagedType.Struct), Optional] object Name);
        /// <summary>
        /// The indexer has DispId 0, the default member in COM automation, so late-bound callers
        /// can write collection(index). Index crosses as a VARIANT, so it can carry whatever key
        /// types the COM collection accepts.
        /// </summary>
        [DispId((int)0)]
        public virtual extern DocumentVariable this[[MarshalAs(UnmanagedType.Struct)] object Index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId((int)3)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// DispId -4 is the standard new-enumerator id. The COM side returns IEnumVARIANT, and
        /// EnumeratorToEnumVariantMarshaler adapts it to IEnumerator. FRestricted keeps the member
        /// out of view for scripting languages, which reach it only through For Each.
        /// </summary>
        [DispId((int)-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=" +
            "2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    #endregion

    #region public class zenbeno.DocumentsClass
    /// <summary>
    /// A collection of documents with members that open, add, receive and fetch documents. Where a
    /// document is produced, it is returned through the IDocument interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [Guid("A2AD6F04-5766-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DocumentsClass : IDocuments, Documents, IEnumerable
    {
        /// <summary>
        /// All five parameters are optional VARIANTs, so a caller may pass only FileName and omit
        /// the rest. The C# compiler passes Type.Missing for omitted COM optional arguments, which
        /// reaches COM as a missing parameter, so the defaults are chosen on the COM side.
        /// </summary>
        [DispId((int)4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern IDocument Open([Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [Optional, MarshalAs(UnmanagedType.Struct)] object NoAutomaticRefresh, [Optional, MarshalAs(UnmanagedType.Struct)] object ReadOnly, [Optional, MarshalAs(UnmanagedType.Struct)] object Password, [Optional, MarshalAs(UnmanagedType.Struct)] object WriteResPassword);
        /// <summary>
        /// FHidden marks the member hidden in the type library; it still binds and runs
        /// normally.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId((int)5)]
        public virtual extern void Receive([Optional, MarshalAs(UnmanagedType.Struct)] object Name, [Optional, MarshalAs(UnmanagedType.Struct)] object DestDir);
        /// <summary>
        /// Takes no arguments and returns the new document through its IDocument interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId((int)6)]
        public virtual extern IDocument Add();
        /// <summary>
        /// Unlike Receive, the identifiers here are plain ints and DestDir is a required BSTR, so
        /// none of the arguments can be left out.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId((int)7)]
        public virtual extern void ReceiveFromDAS(int DocId, int BatchID, int RepoId, [MarshalAs(UnmanagedType.BStr)] string DestDir);
        /// <summary>
        /// This default member at DispId 0 is exposed as a method rather than an indexer. The
        /// double underscore comes from a property named _Item, so C# callers write
        /// get__Item(index), while late-bound callers reach it as the default value.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId((int)0)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern IDocument get__Item([MarshalAs(UnmanagedType.Struct)] object Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId((int)9)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern BoDocumentMacroState DocumentContainsMacros([MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Takes the same parameters as Open plus an optional QueryString, all as VARIANTs. Because
        /// the first five keep the same order, a call to Open can move to OpenEx by appending one
        /// argument.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId((int)10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern IDocument OpenEx([Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [Optional, MarshalAs(UnmanagedType.Struct)] object NoAutomaticRefresh, [Optional, MarshalAs(UnmanagedType.Struct)] object ReadOnly, [Optional, MarshalAs(UnmanagedType.Struct)] object Password, [Optional, MarshalAs(UnmanagedType.Struct)] object WriteResPassword, [Optional, MarshalAs(UnmanagedType.Struct)] object QueryString);

        /// <summary>
        /// Mixes plain integers with VARIANT parameters, and none of them is marked Optional.
        /// DocSize is a uint, so values above int.MaxValue still fit, up to 4,294,967,295.
        /// </summary>
        [DispId((int)11)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void ReceiveEx(int DocumentId, [MarshalAs(UnmanagedType.Struct)] object DocName, [MarshalAs(UnmanagedType.Struct)] object Domain, int DocDate, uint DocSize, int repoType, [MarshalAs(UnmanagedType.Struct)] object DestDir, [MarshalAs(UnmanagedType.Struct)] object sToken);
        /// <summary>
        /// Name and Folder are required BSTRs, and FolderKind selects a value from the
        /// BoEnterpriseFolderKind enum.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId((int)12)]
        public virtual extern IDocument OpenFromEnterprise([MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.BStr)] string Folder, BoEnterpriseFolderKind FolderKind);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId((int)13)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IDocument OpenFromEnterpriseDialog();
        /// <summary>
        /// Uses the same enumeration adapter as the variables collection, so foreach over a
        /// DocumentsClass yields each item typed as object and needs a cast to IDocument.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=" +
            "2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId((int)-4)]
        public virtual extern IEnumerator GetEnumerator();
    }
    #endregion

    #region public class zenbeno.DpVBAColumnClass
    /// <summary>
    /// A single column whose items are read and written by integer position through get__Item and
    /// set__Item.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [Guid("2CCEEB2F-CA05-11D1-A554-0000C0EAEBE3")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DpVBAColumnClass : IDpVBAColumn, DpVBAColumn
    {
        /// <summary>
        /// Both accessors share DispId 0 because they are the get and put halves of one default
        /// property. Values cross as VARIANTs, so the getter returns object and p1 in the setter
        /// may hold any value a VARIANT can carry.
        /// </summary>
        [DispId((int)0)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get__Item(int Index);
        [SpecialName]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId((int)0)]
        public virtual extern void set__Item(int Index, [MarshalAs(UnmanagedType.Struct)] object p1);
        /// <summary>
        /// Add returns an int from the COM side and Delete returns a bool. Neither result is
        /// checked here, so callers receive them unchanged.
        /// </summary>
        [DispId((int)7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int Add([MarshalAs(UnmanagedType.Struct)] object newValue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId((int)8)]
        public virtual extern bool Delete();
        /// <summary>
        /// SetHierarchy takes an integer index, SetHierarchyName takes a BSTR, and GetHierarchyName
        /// reads a name back. These members and the custom-sort pair are FHidden, so object
        /// browsers omit them, but they remain callable.
        /// </summary>
        [DispId((int)11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetHierarchy(int Index);
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId((int)12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetHierarchyName([MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// GetCustomSort returns a BSTR, while SetCustomSort accepts a VARIANT and returns an int.
        /// The value written therefore need not have the same type as the string read back.
        /// </summary>
        [DispId((int)15)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCustomSort();
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId((int)16)]
        public virtual extern int SetCustomSort([MarshalAs(UnmanagedType.Struct)] object aCustomSort);
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId((int)17)]
        public virtual extern string GetHierarchyName();
    }
    #endregion

    #region public class zenbeno.DpVBAColumnsClass
    /// <summary>
    /// A collection of columns addressed by integer position. SetNbColumns, Add and AddLine change
    /// its size and content, and get__Item returns individual DpVBAColumn wrappers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("2CCEEB2C-CA05-11D1-A554-0000C0EAEBE3")]
    [ComImport]
    public class DpVBAColumnsClass : IDpVBAColumns, DpVBAColumns, IEnumerable
    {
        [DispId((int)0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern DpVBAColumn get__Item(int Index);
        /// <summary>
        /// Takes the new column count as an int. Add, below, appends a column named by a BSTR and
        /// returns an int from the COM side.
        /// </summary>
        [DispId((int)4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetNbColumns(int nNewValue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId((int)5)]
        public virtual extern int Add([MarshalAs(UnmanagedType.BStr)] string sColName);
        /// <summary>
        /// Takes one VARIANT for the whole line, so all of the line's content travels as a single
        /// argument. The int result comes from the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId((int)7)]
        public virtual extern int AddLine([MarshalAs(UnmanagedType.Struct)] object newValue);
        /// <summary>
        /// A hidden member that takes one VARIANT and returns an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId((int)8)]
        public virtual extern int SetColumnMapping([MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=" +
            "2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId((int)-4)]
        public virtual extern IEnumerator GetEnumerator();
    }
    #endregion

    #region public class zenbeno.DpVBACubesClass
    /// <summary>
    /// A cube collection with positional access, a hidden SetNbCubes that sets the count, and
    /// enumeration. Unlike the column collection, it has no Add.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("2CCEEB26-CA05-11D1-A554-0000C0EAEBE3")]
    public class DpVBACubesClass : IDpVBACubes, DpVBACubes, IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId((int)0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern DpVBACube get__Item(int Index);
        [DispId((int)3)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetNbCubes(int nNewValue);
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId((int)-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=" +
            "2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    #endregion

    #region public class zenbeno.DpVBAInterfaceClass
    /// <summary>
    /// Implements IDpVBAInterface and DpVBAInterface through CheckDataIntegrity at DispId 6 and a
    /// hidden Private at DispId 10.
    /// </summary>
    [Guid("2CCEEB23-CA05-11D1-A554-0000C0EAEBE3")]
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DpVBAInterfaceClass : IDpVBAInterface, DpVBAInterface
    {
        /// <summary>
        /// The check level is passed by value as a BoCheckLevel enum, and the method returns
        /// nothing.
        /// </summary>
        [DispId((int)6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void CheckDataIntegrity(BoCheckLevel Level);

        /// <summary>
        /// Returns an IDispatch marshalled to object, so a caller must use late binding or a cast
        /// to reach its members. longVal is passed as a plain int.
        /// </summary>
        [DispId((int)10)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern object Private(int longVal);
    }
    #endregion
}
