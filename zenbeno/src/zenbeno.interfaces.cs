/*
 * Declares the COM interop types through which managed code creates this library's objects and
 * reads their properties by late-bound IDispatch calls. Most types come in pairs: an IX dispatch
 * interface that would hold members, and an X interface sharing its GUID whose CoClass attribute
 * lets `new X()` start the COM object and return it typed as X. Collection interfaces extend
 * IEnumerable so they can be walked with foreach. Data flows from a Query to its Results
 * collection and then to single Result items, which expose class and object names as strings.
 * Universe exposes three identifier strings, and most other types declare no members, so they
 * serve only as typed return values or cast targets.
 */
namespace zenbeno
{
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    // The interfaces that the coclasses of this library implement and return, with the members the
    // audit calls. Each coclass interface X carries the IID of its IX and names XClass as CoClass.

    [ComImport]
    [Guid("5825DB68-FEC5-11D1-A588-0000C0EAEBE3")]
    [CoClass(typeof(DocumentVariableClass))]
    public interface DocumentVariable : IDocumentVariable
    {
    }

    [ComImport]
    [Guid("5825DB65-FEC5-11D1-A588-0000C0EAEBE3")]
    [CoClass(typeof(DocumentVariablesClass))]
    public interface DocumentVariables : IDocumentVariables
    {
    }

    [ComImport]
    [Guid("A2AD6F03-5766-11D0-AF14-00A0C912DCDC")]
    [CoClass(typeof(DocumentsClass))]
    public interface Documents : IDocuments
    {
    }

    [ComImport]
    [Guid("BBCAFDF0-6228-11D0-8B78-0000C0FDEBE3")]
    [CoClass(typeof(DataProvidersClass))]
    public interface DataProviders : IDataProviders
    {
    }

    [ComImport]
    [Guid("45F05AA0-9C79-11D0-AF14-00A0C912DCDC")]
    [CoClass(typeof(DocAgentOptionClass))]
    public interface DocAgentOption : IDocAgentOption
    {
    }

    [ComImport]
    [Guid("2CCEEB2D-CA05-11D1-A554-0000C0EAEBE3")]
    [CoClass(typeof(DpVBAColumnClass))]
    public interface DpVBAColumn : IDpVBAColumn
    {
    }

    [ComImport]
    [Guid("2CCEEB2A-CA05-11D1-A554-0000C0EAEBE3")]
    [CoClass(typeof(DpVBAColumnsClass))]
    public interface DpVBAColumns : IDpVBAColumns
    {
    }

    [ComImport]
    [Guid("2CCEEB24-CA05-11D1-A554-0000C0EAEBE3")]
    [CoClass(typeof(DpVBACubesClass))]
    public interface DpVBACubes : IDpVBACubes
    {
    }

    [ComImport]
    [Guid("2CCEEB21-CA05-11D1-A554-0000C0EAEBE3")]
    [CoClass(typeof(DpVBAInterfaceClass))]
    public interface DpVBAInterface : IDpVBAInterface
    {
    }

    /// <summary>
    /// With no CoClass attribute, `new ListOfValues()` does not compile, so instances only come
    /// back from calls on other objects; a cast to this type succeeds when the object answers
    /// QueryInterface for this GUID.
    /// </summary>
    [ComImport]
    [Guid("14562D84-F9EA-11D1-9B65-0000C02DECE3")]
    public interface ListOfValues : IListOfValues
    {
    }

    /// <summary>
    /// Like ListOfValues, this has no CoClass, so PredefinedCondition objects can only be received
    /// from other calls, never created directly.
    /// </summary>
    [ComImport]
    [Guid("886058E7-80FC-11D1-8BFC-0000C0FDEBE3")]
    public interface PredefinedCondition : IPredefinedCondition
    {
    }

    /// <summary>
    /// InterfaceIsIDispatch routes every call through IDispatch::Invoke by dispatch id, so
    /// declaration order need not match the server's layout, but each DispId must. With no members
    /// declared, a reference of this type can only be held, passed or cast.
    /// </summary>
    [ComImport]
    [Guid("46032C39-AE98-4932-B634-AC195928B9BD")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IBlockStructure
    {
    }

    /// <summary>
    /// The GUID equals IBlockStructure's, so casting an IBlockStructure reference to BlockStructure
    /// asks the object for the identical IID and succeeds in exactly the same cases.
    /// </summary>
    [ComImport]
    [Guid("46032C39-AE98-4932-B634-AC195928B9BD")]
    [CoClass(typeof(BlockStructureClass))]
    public interface BlockStructure : IBlockStructure
    {
    }

    [ComImport]
    [Guid("A2A4694B-C023-4833-B505-C15E38578040")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICellStructure
    {
    }

    [ComImport]
    [Guid("A2A4694B-C023-4833-B505-C15E38578040")]
    [CoClass(typeof(CellStructureClass))]
    public interface CellStructure : ICellStructure
    {
    }

    [ComImport]
    [Guid("E5FAA240-DB5B-41AF-8D5B-75CCC260F9AD")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IClipboard
    {
    }

    [ComImport]
    [Guid("71E31E48-C32B-4F53-AC92-43F95F1EEC28")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IReport
    {
    }

    [ComImport]
    [Guid("71E31E48-C32B-4F53-AC92-43F95F1EEC28")]
    [CoClass(typeof(ReportClass))]
    public interface Report : IReport
    {
    }

    /// <summary>
    /// Extending IEnumerable makes the interop layer map GetEnumerator to the object's _NewEnum
    /// member (dispatch id -4), so foreach works on Reports; items arrive typed as object and need
    /// a cast before use.
    /// </summary>
    [ComImport]
    [Guid("A91B848E-A7D2-4D73-9BC7-FCB0DE71650A")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IReports : IEnumerable
    {
    }

    [ComImport]
    [Guid("A91B848E-A7D2-4D73-9BC7-FCB0DE71650A")]
    [CoClass(typeof(ReportsClass))]
    public interface Reports : IReports
    {
    }

    [ComImport]
    [Guid("9F49D517-14C6-4B37-8C49-5AA02C89CA8A")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IReportStructureItem
    {
    }

    [ComImport]
    [Guid("9F49D517-14C6-4B37-8C49-5AA02C89CA8A")]
    [CoClass(typeof(ReportStructureItemClass))]
    public interface ReportStructureItem : IReportStructureItem
    {
    }

    [ComImport]
    [Guid("C6109A3F-AEC6-4DB4-8C7A-0944CCE44A83")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IReportStructureItems : IEnumerable
    {
    }

    [ComImport]
    [Guid("C6109A3F-AEC6-4DB4-8C7A-0944CCE44A83")]
    [CoClass(typeof(ReportStructureItemsClass))]
    public interface ReportStructureItems : IReportStructureItems
    {
    }

    /// <summary>
    /// The only collection here with typed members: an indexer and Count, alongside the enumerator
    /// inherited from IEnumerable.
    /// </summary>
    [ComImport]
    [Guid("A1F98CF4-643A-4450-9574-2707BC407E01")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IResults : IEnumerable
    {
        /// <summary>
        /// Dispatch id 0 is the default member, so this indexer is the same member a script-style
        /// Results(i) call reaches. Unlike Count, its getter carries PreserveSig as well as
        /// InternalCall, so the two getters are not flagged alike; keep each set of flags as it is
        /// when editing.
        /// </summary>
        [DispId(0)]
        Result this[[In] int Index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// DispId appears on both the property and its getter, and both must equal the server's id
        /// for Count; a wrong number compiles but fails at run time when Invoke cannot find the
        /// member.
        /// </summary>
        [DispId(3)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; }
    }

    /// <summary>
    /// Query.Results returns this coclass interface, so one reference gives the indexer, Count and
    /// foreach together.
    /// </summary>
    [ComImport]
    [Guid("A1F98CF4-643A-4450-9574-2707BC407E01")]
    [CoClass(typeof(ResultsClass))]
    public interface Results : IResults
    {
    }

    [ComImport]
    [Guid("8D5D1D52-E251-464E-BD92-8724C32ABA14")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IScript
    {
    }

    [ComImport]
    [Guid("8D5D1D52-E251-464E-BD92-8724C32ABA14")]
    [CoClass(typeof(ScriptClass))]
    public interface Script : IScript
    {
    }

    [ComImport]
    [Guid("34FF1EDA-CAA6-4BF4-8EB8-6DABA448B03C")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ISectionStructure
    {
    }

    [ComImport]
    [Guid("34FF1EDA-CAA6-4BF4-8EB8-6DABA448B03C")]
    [CoClass(typeof(SectionStructureClass))]
    public interface SectionStructure : ISectionStructure
    {
    }

    [ComImport]
    [Guid("E681EA3B-6C3F-440D-A321-C633585A12E7")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ISecurityPrompts
    {
    }

    [ComImport]
    [Guid("E681EA3B-6C3F-440D-A321-C633585A12E7")]
    [CoClass(typeof(SecurityPromptsClass))]
    public interface SecurityPrompts : ISecurityPrompts
    {
    }

    [ComImport]
    [Guid("63218BB6-C925-4F1A-A444-3AD0695B335A")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ISorts : IEnumerable
    {
    }

    [ComImport]
    [Guid("63218BB6-C925-4F1A-A444-3AD0695B335A")]
    [CoClass(typeof(SortsClass))]
    public interface Sorts : ISorts
    {
    }

    [ComImport]
    [Guid("71111DF6-3F97-42D3-BD59-546337AB0365")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IToolbars : IEnumerable
    {
    }

    [ComImport]
    [Guid("71111DF6-3F97-42D3-BD59-546337AB0365")]
    [CoClass(typeof(ToolbarsClass))]
    public interface Toolbars : IToolbars
    {
    }

    [ComImport]
    [Guid("F7EAAD2C-63D0-44E0-9848-1AC27F7CE352")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IUniverses : IEnumerable
    {
    }

    [ComImport]
    [Guid("F7EAAD2C-63D0-44E0-9848-1AC27F7CE352")]
    [CoClass(typeof(UniversesClass))]
    public interface Universes : IUniverses
    {
    }

    [ComImport]
    [Guid("DCE9E4CC-1960-4BA0-9C5C-16E9DA56776D")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IVariable
    {
    }

    [ComImport]
    [Guid("DCE9E4CC-1960-4BA0-9C5C-16E9DA56776D")]
    [CoClass(typeof(VariableClass))]
    public interface Variable : IVariable
    {
    }

    [ComImport]
    [Guid("6F6DF2F5-174A-43B9-A641-F60C449CC02B")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IVariables : IEnumerable
    {
    }

    [ComImport]
    [Guid("6F6DF2F5-174A-43B9-A641-F60C449CC02B")]
    [CoClass(typeof(VariablesClass))]
    public interface Variables : IVariables
    {
    }

    [ComImport]
    [Guid("949798D4-C1C2-4F34-96CA-14E7631D12AC")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IWindow
    {
    }

    [ComImport]
    [Guid("949798D4-C1C2-4F34-96CA-14E7631D12AC")]
    [CoClass(typeof(WindowClass))]
    public interface Window : IWindow
    {
    }

    [ComImport]
    [Guid("B17A03B2-30A3-4FF3-92FE-FA236C710FD1")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IWindows : IEnumerable
    {
    }

    [ComImport]
    [Guid("B17A03B2-30A3-4FF3-92FE-FA236C710FD1")]
    [CoClass(typeof(WindowsClass))]
    public interface Windows : IWindows
    {
    }

    /// <summary>
    /// This interface named Class is a separate type from the string property Result.Class, which
    /// returns text rather than an object of this type.
    /// </summary>
    [ComImport]
    [Guid("1B192879-16F9-4BD9-ABB3-91EB10B588A2")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Class
    {
    }

    [ComImport]
    [Guid("9B972296-4283-48DC-A076-04C03518A9DF")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface DpVBACube
    {
    }

    [ComImport]
    [Guid("C10B921A-4840-4CF3-8A72-248042B0A899")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Sort
    {
    }

    [ComImport]
    [Guid("63691A3D-D98E-4C3D-8BBA-7F7035357A70")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Toolbar
    {
    }

    [ComImport]
    [Guid("B6486FE1-1B66-41DB-B247-AC67C4A66179")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Private11
    {
    }

    /// <summary>
    /// Declared directly as a dispatch interface with no base interface and no CoClass, so Query
    /// objects are only obtained from other calls and cannot be created with new.
    /// </summary>
    [ComImport]
    [Guid("AE5339E8-31BD-4CCD-82D8-800FF5999A0E")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Query
    {
        /// <summary>
        /// Calls bind by the DispId numbers 3, 4 and 5, not by the property names, so renaming a
        /// property here is harmless while changing a number redirects the call to a different
        /// server member.
        /// </summary>
        [DispId(3)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; }
        [DispId(4)]
        Conditions Conditions { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] get; }
        /// <summary>
        /// Typed as the coclass interface Results rather than IResults; because both share one
        /// GUID, the returned object satisfies either type.
        /// </summary>
        [DispId(5)]
        Results Results { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; }
    }

    /// <summary>
    /// Only getters are declared, so Class and Object are read-only here and assigning them will
    /// not compile.
    /// </summary>
    [ComImport]
    [Guid("EEAAF681-8BDC-4642-B025-9DB5F6A8C4E0")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Result
    {
        /// <summary>
        /// A null BSTR from the server marshals to a null string, so callers that compare or format
        /// Class should allow for null as well as empty text.
        /// </summary>
        [DispId(1)]
        string Class { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }
        [DispId(2)]
        string Object { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; }
    }

    /// <summary>
    /// All three identifiers are read-only strings, and nothing here derives one from another, so
    /// code that matches universes should choose one of them and use it consistently.
    /// </summary>
    [ComImport]
    [Guid("D7EB1C7A-FBC7-4AE6-85F0-9F6CE8B83FC6")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Universe
    {
        /// <summary>
        /// Like the other string getters, LongName can arrive as null when the server returns a
        /// null BSTR.
        /// </summary>
        [DispId(3)]
        string LongName { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; }
        [DispId(4)]
        string UniverseID { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] get; }
        /// <summary>
        /// CUID is bound to dispatch id 5 and is kept as a distinct property from UniverseID (id
        /// 4); a lookup keyed on one will not find values stored under the other.
        /// </summary>
        [DispId(5)]
        string CUID { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; }
    }
}
