/*
 * Declares dispatch-only COM interfaces through which managed code calls an external object model:
 * command bars with their buttons, controls and popups, columns, commands, query conditions, data
 * providers and an option object with a Send call. Every member is an InternalCall stub with no
 * body, so the runtime turns each call into an IDispatch invocation by DispId. The collection
 * interfaces follow one pattern: DispId -4 returns an enumerator that the custom marshaler wraps
 * for foreach, DispId 0 gives indexed access, and Add-style methods return the new element typed
 * as an interface. Elements reached this way are used through their own interfaces below.
 */
namespace zenbeno
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// InterfaceIsIDispatch makes it dispatch-only: every call goes through IDispatch by DispId,
    /// not by vtable slot. Member order here has no effect, but each DispId must match the type
    /// library exactly or the call reaches the wrong member or fails at run time.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("6C1E4C37-F46E-11D1-A8E2-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ICmdBar
    {
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete();

        /// <summary>
        /// Both arguments travel as VARIANTs. Leaving one out sends the COM "parameter not found"
        /// marker, which is not the same as passing null (an empty VARIANT), so the object can tell
        /// the two cases apart.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowPopup([Optional] [MarshalAs(UnmanagedType.Struct)] object x, [Optional] [MarshalAs(UnmanagedType.Struct)] object y);
    }

    /// <summary>
    /// Delete and Execute use DispIds 65547 and 65548 here, on ICmdBarControl and on ICmdBarPopup.
    /// A call made through any one of these three interfaces therefore lands on the same dispatch
    /// entry.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("212A4F74-FEB1-11D1-A8E6-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ICmdBarButton
    {
        /// <summary>
        /// CopyFace and PasteFace use DispIds 3 and 4 and appear on no other interface in this
        /// namespace. Neither takes arguments, so any data they move stays on the COM side.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PasteFace();

        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void CopyFace();

        [DispId(65547)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete();

        [DispId(65548)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Execute();
    }

    /// <summary>
    /// Declares only the two members shared with button and popup, so it suits code that handles a
    /// control without knowing its kind.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("63E3DEA4-FA3C-11D1-A8E3-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ICmdBarControl
    {
        [DispId(65547)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete();

        [DispId(65548)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Execute();
    }

    /// <summary>
    /// GetEnumerator is redeclared with new so the IEnumerable method is bound to DispId -4.
    /// Without that, the inherited managed signature would have no DispId to dispatch to.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("6C1E4C3A-F46E-11D1-A8E2-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [DefaultMember("Item")]
    public interface ICmdBarControls : IEnumerable
    {
        /// <summary>
        /// The custom marshaler wraps the enumerator object that DispId -4 returns as a managed
        /// IEnumerator. foreach then yields plain objects, which must be cast to the element
        /// interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// No property is declared, so C# callers call get__Item directly rather than using indexer
        /// syntax. Index goes as a VARIANT, and the COM object decides which index types it
        /// accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.Interface)]
        CmdBarControl get__Item([MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// Type is passed as an enum value. Id and Before are optional VARIANTs, and any that are
        /// omitted go as "parameter not found" rather than as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CmdBarControl Add(BoControlType Type, [Optional] [MarshalAs(UnmanagedType.Struct)] object Id, [Optional] [MarshalAs(UnmanagedType.Struct)] object Before);
    }

    /// <summary>
    /// Same two-member shape as ICmdBarControl, with the identical DispIds.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("03DC9564-FEF4-11D1-A8E6-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ICmdBarPopup
    {
        [DispId(65547)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete();

        [DispId(65548)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Execute();
    }

    /// <summary>
    /// Same collection pattern as ICmdBarControls: an enumerator at DispId -4 and an item accessor
    /// at DispId 0.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("6C1E4C34-F46E-11D1-A8E2-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [DefaultMember("Item")]
    public interface ICmdBars : IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();

        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.Interface)]
        CmdBar get__Item([MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// Name is marshaled as a BSTR marked In, so nothing the COM side does to it comes back.
        /// Position is an enum passed by value.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CmdBar Add([In] [MarshalAs(UnmanagedType.BStr)] string Name, BoBarPosition Position);
    }

    /// <summary>
    /// get__Item takes an int rather than a VARIANT and returns a VARIANT as object. Callers must
    /// check its runtime type before casting.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("26FF8683-7E78-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IColumn
    {
        /// <summary>
        /// SortOrder goes as a single BSTR, and its format is interpreted entirely by the COM
        /// object.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void CustomSort([In] [MarshalAs(UnmanagedType.BStr)] string SortOrder);

        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get__Item(int Index);
    }

    /// <summary>
    /// Holds Column elements and follows the usual enumerator-plus-item collection shape.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("26FF8680-7E78-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [DefaultMember("Item")]
    public interface IColumns : IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();

        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.Interface)]
        Column get__Item([MarshalAs(UnmanagedType.Struct)] object Index);
    }

    /// <summary>
    /// FHidden is added to FDispatchable. The interface still works, but browsers of the type
    /// library do not list it.
    /// DefaultMember names "Item", but this interface declares only Execute. Default-member syntax
    /// from late-bound callers therefore resolves against the COM object itself, not anything
    /// declared here.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("432E0A02-64B9-11D0-8B7A-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [DefaultMember("Item")]
    public interface ICommand
    {
        /// <summary>
        /// FHidden marks the member hidden. This changes only how the member is listed, not how it
        /// is called.
        /// Execute takes no arguments and returns nothing. Any COM failure HRESULT comes back as an
        /// exception at the call site.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void Execute();
    }

    /// <summary>
    /// ComVisible(false) only affects how managed types are exposed to COM. Calls from managed code
    /// into the COM object still go through the ComImport declaration.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("432E0A00-64B9-11D0-8B7A-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [DefaultMember("Item")]
    [ComVisible(false)]
    public interface ICommands : IEnumerable
    {
        /// <summary>
        /// FRestricted marks the enumerator restricted, so scripting clients reach it only
        /// through their own for-each support.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// Looks a command up by int position. get_ItemID looks one up by command id instead, so
        /// the same collection can be reached two ways.
        /// </summary>
        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Command get__Item(int Index);

        /// <summary>
        /// The get_ prefix and SpecialName are not tied to any declared property, so this is called
        /// as an ordinary method that takes the enum id.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Command get_ItemID(BoCommandID Id);
    }

    /// <summary>
    /// Read-only view of one condition. The getters lack PreserveSig, while the OperandType indexer
    /// keeps it.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("CEB6B202-7918-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [ComVisible(false)]
    public interface ICondition
    {
        /// <summary>
        /// Class and Object are plain BSTR getters. Object is legal as a member name because it is
        /// a property, not a type reference.
        /// </summary>
        [DispId(1)]
        string Class { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }

        [DispId(2)]
        string Object { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; }

        /// <summary>
        /// Use this to bound the Index passed to the OperandType indexer. Whether indexes start at
        /// 0 or 1 is decided by the COM object.
        /// </summary>
        [DispId(8)]
        int OperandCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] get; }

        /// <summary>
        /// The default member here is OperandType rather than Item, so default-member access on a
        /// condition resolves to get_OperandType. Index selects which operand's type string is
        /// returned.
        /// </summary>
        [DispId(9)]
        [IndexerName("OperandType")]
        string this[int Index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    /// <summary>
    /// Has no DefaultMember attribute, but the C# indexer at DispId 0 gets the default name Item,
    /// so conditions[i] reaches the default dispatch member.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("CEB6B200-7918-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IConditions : IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// Class and ObjectOrCondition are required. The five optional VARIANTs come as an operator
        /// followed by value/type pairs, and any left out are sent as "parameter not found".
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Condition Add([In] [MarshalAs(UnmanagedType.BStr)] string Class, [In] [MarshalAs(UnmanagedType.BStr)] string ObjectOrCondition, [Optional] [MarshalAs(UnmanagedType.Struct)] object Operator, [Optional] [MarshalAs(UnmanagedType.Struct)] object Operand1, [Optional] [MarshalAs(UnmanagedType.Struct)] object Operand1Type, [Optional] [MarshalAs(UnmanagedType.Struct)] object Operand2, [Optional] [MarshalAs(UnmanagedType.Struct)] object Operand2Type);

        /// <summary>
        /// Removing by position shifts later items. Code that removes in a loop should iterate from
        /// Count downward so it does not skip entries.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Remove(int Index);

        /// <summary>
        /// Count is read live from the COM object on each access, so it reflects Add and Remove
        /// immediately.
        /// </summary>
        [DispId(3)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; }

        [DispId(0)]
        Condition this[int Index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("BBCAFDF2-6228-11D0-8B78-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IDataProvider
    {
        /// <summary>
        /// Name, Universe and Queries are read-only here. A different universe is assigned through
        /// ChangeUniverse instead.
        /// </summary>
        [DispId(3)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; }

        [DispId(9)]
        Universe Universe { [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] get; }

        [DispId(10)]
        IQueries Queries { [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] get; }

        /// <summary>
        /// Hidden from type-library browsers, but callable like any other member.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void Activate();

        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Refresh();

        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Edit();

        /// <summary>
        /// Type and CubeNb are required. FileName is an optional VARIANT, and it is omitted as
        /// "parameter not found" when not given.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ConvertTo(BoConvertToType Type, int CubeNb, [Optional] [MarshalAs(UnmanagedType.Struct)] object FileName);

        /// <summary>
        /// new hides Object.GetType for references typed as IDataProvider, so GetType() here
        /// returns the COM string. To get the managed runtime type, cast to object first.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        new string GetType();

        /// <summary>
        /// Load and Unload take no arguments. Whatever state they change is kept inside the COM
        /// object.
        /// </summary>
        [DispId(19)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Load();

        [DispId(20)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Unload();

        /// <summary>
        /// ConnectionName goes as a BSTR and ConnectionType as an enum, and both are required.
        /// </summary>
        [DispId(23)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ExportToRDBMS([MarshalAs(UnmanagedType.BStr)] string ConnectionName, BoConnectionType ConnectionType);

        /// <summary>
        /// The new universe is passed as an In interface pointer, so the call cannot swap the
        /// caller's reference.
        /// </summary>
        [DispId(24)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ChangeUniverse([In][MarshalAs(UnmanagedType.Interface)] Universe newUniverse);

        /// <summary>
        /// Returns a VARIANT as object, so the result type must be checked before use.
        /// strDPUserName is required and strDocName is optional.
        /// </summary>
        [DispId(25)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetXML(
               [In] [MarshalAs(UnmanagedType.BStr)] string strDPUserName, 
               [Optional] [MarshalAs(UnmanagedType.Struct)] object strDocName);

        /// <summary>
        /// All four arguments are required. The result comes back converted from the dispatch
        /// return value to a managed bool.
        /// </summary>
        [DispId(29)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        bool SetSource(
               int key, 
               [In] [MarshalAs(UnmanagedType.BStr)] string newSourceName, 
               int newSourceID, 
               int newDomainID);
    }

    /// <summary>
    /// No DefaultMember attribute is given, but the indexer at DispId 0 supplies default access.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("BBCAFDF0-6228-11D0-8B78-0000C0FDEBE3")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDataProviders : IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// UniverseName is required and UniverseEnterpriseFolder is optional. Dispatch binds
        /// arguments by position, so parameter names have no effect on the call.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DataProvider AddQueryTechnique([MarshalAs(UnmanagedType.BStr)][In]			 string UniverseName, 
                  [Optional][MarshalAs(UnmanagedType.Struct)] [In]			 object UniverseEnterpriseFolder);

        /// <summary>
        /// Index is a VARIANT, so which index types the provider list accepts is decided by the COM
        /// object.
        /// </summary>
        [DispId(0)]
        DataProvider this[[MarshalAs(UnmanagedType.Struct)][In]			 object Index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(3)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; }

        /// <summary>
        /// procName is a single required BSTR, and the new element comes back typed as
        /// DataProvider.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DataProvider AddDPVBA([MarshalAs(UnmanagedType.BStr)][In]			 string procName);

        /// <summary>
        /// The lone optional argument can be omitted. The VARIANT result needs a type check.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetXML([Optional][MarshalAs(UnmanagedType.Struct)][In]			 object strDocName);

        /// <summary>
        /// Same argument shape as AddQueryTechnique at a different DispId. The two calls reach
        /// separate dispatch entries even when given identical arguments.
        /// </summary>
        [DispId(8)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DataProvider AddQueryTechniqueEx([MarshalAs(UnmanagedType.BStr)][In]			 string UniverseName, 
                  [Optional][MarshalAs(UnmanagedType.Struct)][In]			 object EnterpriseFolderPath);
    }

    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("45F05AA0-9C79-11D0-AF14-00A0C912DCDC")]
    public interface IDocAgentOption
    {
        /// <summary>
        /// Takes no arguments and returns nothing.
        /// </summary>
        [DispId(23)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ResetToDefault();

        /// <summary>
        /// Returns an int whose meaning is defined by the COM object, so callers should not read it
        /// as a count or status without knowing that object.
        /// </summary>
        [DispId(24)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int Send();
    }

}
