#pragma warning disable 1591

namespace zenbeno {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Member order in an IUnknown-based interface fixes its vtable slots. Adding, removing or
    /// reordering members here makes calls land in the wrong method. DispId values only matter for
    /// late-bound IDispatch calls.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("07F30DA0-F2EC-11D1-8BFB-0000C0FDEBE3")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [ComImport()]
    public interface IClasses : System.Collections.IEnumerable {
        
        /// <summary>
        /// DispId 0 is the COM default member, which is why the collection interfaces name it
        /// "Item" through DefaultMember. The Index parameter is marshalled as a VARIANT, so any
        /// value that converts to one can be passed. Values that don't convert fail at the call,
        /// not at compile time.
        /// </summary>
        [DispId(0)]
        Class get__Item([MarshalAs(UnmanagedType.Struct)] [In] object Index);
        
        /// <summary>
        /// DispId -4 is the COM enumerator slot. The "new" hides IEnumerable.GetEnumerator so that
        /// foreach binds to this COM-backed member.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        new IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// CoClass lets "new Classes()" compile. The runtime then creates a ClassesClass instance, not
    /// an interface. The same pattern applies to every interface below that carries CoClass.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("07F30DFE-F2EC-11D1-8BFB-0000C0FDEBE3")]
    [ComImport()]
    [CoClass(typeof(ClassesClass))]
    public interface Classes : IClasses {
    }
    
    /// <summary>
    /// A ClipboardClass instance can be cast to this interface because the class lists it among its
    /// interfaces. The interface itself adds no members beyond IClipboard.
    /// </summary>
    [Guid("40EB1080-56AB-11D2-A8FF-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    [CoClass(typeof(ClipboardClass))]
    public interface Clipboard : IClipboard {
    }
    
    /// <summary>
    /// Besides new Command(), instances of this type come back from CommandsClass.get__Item and
    /// get_ItemID.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("432E0A03-64B9-11D0-8B7A-0000C0FDEBE3")]
    [ComImport()]
    [CoClass(typeof(CommandClass))]
    public interface Command : ICommand {
    }
    
    /// <summary>
    /// Commands resolves to CommandsClass, whose lookups take an int position or a BoCommandID
    /// rather than a VARIANT.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("432E0A01-64B9-11D0-8B7A-0000C0FDEBE3")]
    [ComImport()]
    [CoClass(typeof(CommandsClass))]
    public interface Commands : ICommands {
    }
    
    /// <summary>
    /// Condition adds nothing over ICondition. Its data is reached through read-only ConditionClass
    /// properties rather than methods.
    /// </summary>
    [Guid("CEB6B202-7918-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    [CoClass(typeof(ConditionClass))]
    public interface Condition : ICondition {
    }
    
    /// <summary>
    /// Unlike its neighbours, this interface states InterfaceIsIUnknown explicitly. It declares no
    /// members of its own, so the slot layout callers depend on is the one inherited from
    /// IConditions.
    /// </summary>
    [Guid("CEB6B201-7918-11D0-AF14-00A0C912DCDC")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    [CoClass(typeof(ConditionsClass))]
    public interface Conditions : IConditions {
    }
    
    /// <summary>
    /// DataProvider resolves to DataProviderClass, the largest class in this set, whose members
    /// include Load, Unload, Refresh, ConvertTo and ExportToRDBMS.
    /// </summary>
    [CoClass(typeof(DataProviderClass))]
    [Guid("BBCAFDF3-6228-11D0-8B78-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public interface DataProvider : IDataProvider {
    }
    
    /// <summary>
    /// CmdBars.Add and CmdBars.get__Item both return this interface type, so a bar obtained either
    /// way exposes the same members.
    /// </summary>
    [ComImport()]
    [CoClass(typeof(CmdBarClass))]
    [Guid("47A7428C-F2FB-11D1-A8E4-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public interface CmdBar : ICmdBar {
    }
    
    /// <summary>
    /// CmdBarButton, CmdBarControl and CmdBarPopup are separate COM types. Their classes all
    /// implement Delete and Execute under the same DispIds, 65547 and 65548.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("47A7428A-F2FB-11D1-A8E4-00A0C9A528DB")]
    [ComImport()]
    [CoClass(typeof(CmdBarButtonClass))]
    public interface CmdBarButton : ICmdBarButton {
    }
    
    /// <summary>
    /// CmdBarControls.Add and get__Item return this type. Converting the result to CmdBarButton or
    /// CmdBarPopup is a cast on a COM wrapper, resolved at run time through QueryInterface, and an
    /// unsupported interface throws InvalidCastException.
    /// </summary>
    [Guid("6C1E4C3E-F46E-11D1-A8E2-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    [CoClass(typeof(CmdBarControlClass))]
    public interface CmdBarControl : ICmdBarControl {
    }
    
    /// <summary>
    /// CmdBarControls resolves to CmdBarControlsClass, whose Add takes a BoControlType plus two
    /// optional VARIANTs.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("6C1E4C3D-F46E-11D1-A8E2-00A0C9A528DB")]
    [ComImport()]
    [CoClass(typeof(CmdBarControlsClass))]
    public interface CmdBarControls : ICmdBarControls {
    }
    
    /// <summary>
    /// CmdBarPopup resolves to CmdBarPopupClass, which itself declares only Delete and Execute.
    /// </summary>
    [CoClass(typeof(CmdBarPopupClass))]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("03DC9562-FEF4-11D1-A8E6-00A0C9A528DB")]
    [ComImport()]
    public interface CmdBarPopup : ICmdBarPopup {
    }
    
    /// <summary>
    /// CmdBars resolves to CmdBarsClass, whose Add requires both a name and a BoBarPosition, with
    /// no optional arguments.
    /// </summary>
    [CoClass(typeof(CmdBarsClass))]
    [Guid("47A7428B-F2FB-11D1-A8E4-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public interface CmdBars : ICmdBars {
    }
    
    /// <summary>
    /// Column resolves to ColumnClass, whose item getter returns a VARIANT rather than a typed
    /// interface.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("689CC3C0-877B-11D1-8BFB-0000C0FDEBE3")]
    [ComImport()]
    [CoClass(typeof(ColumnClass))]
    public interface Column : IColumn {
    }
    
    /// <summary>
    /// Columns resolves to ColumnsClass. Its item getter returns a Column, which can in turn be
    /// indexed by int to reach individual values.
    /// </summary>
    [ComImport()]
    [CoClass(typeof(ColumnsClass))]
    [Guid("689CC27B-877B-11D1-8BFB-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public interface Columns : IColumns {
    }
    
    /// <summary>
    /// ClassInterface None means no extra class interface is generated. Callers reach members only
    /// through the listed interfaces. Each extern InternalCall member has no managed body; the
    /// runtime forwards it to the COM object.
    /// </summary>
    [ComImport()]
    [Guid("1489B9B6-7DD2-11D1-8BFB-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class ClassesClass : IClasses, Classes, System.Collections.IEnumerable {
        
        /// <summary>
        /// SpecialName marks get__Item as a property accessor in metadata, but from C# it is called
        /// as an ordinary method, for example classes.get__Item(1). The COM object decides how the
        /// VARIANT index is interpreted.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Class get__Item([MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// The custom marshaler wraps the COM IEnumVARIANT as a .NET IEnumerator. This is why
        /// foreach works over these collections. Changing the marshaler type string breaks
        /// enumeration.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// GetText and SetText move BSTR strings, while GetData and SetData move StdPicture objects.
    /// Each of these takes an optional Format VARIANT, whereas GetFormat takes a required int and
    /// Clear takes nothing.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("40EB1087-56AB-11D2-A8FF-00A0C9A528DB")]
    public class ClipboardClass : IClipboard, Clipboard {
        
        /// <summary>
        /// Clear takes no format argument, so this signature offers no way to clear only one
        /// clipboard format.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Clear();
        
        /// <summary>
        /// Format is an int clipboard format. The bool return reports whether the callee finds that
        /// format available.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool GetFormat(int Format);
        
        /// <summary>
        /// Format is optional. When omitted it is passed as Type.Missing, and the COM side chooses
        /// the format.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetText([Optional] [MarshalAs(UnmanagedType.Struct)] object Format);
        
        /// <summary>
        /// Str is marshalled as a BSTR, so a null string arrives as a null BSTR and the COM object
        /// decides how to treat it. Format is optional with the same rule as GetText.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void SetText([MarshalAs(UnmanagedType.BStr)] string Str, [Optional] [MarshalAs(UnmanagedType.Struct)] object Format);
        
        /// <summary>
        /// The picture is returned as an stdole StdPicture COM object. The caller holds a
        /// runtime-callable wrapper that stays alive until it is collected or explicitly released.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern stdole.StdPicture GetData([Optional] [MarshalAs(UnmanagedType.Struct)] object Format);
        
        /// <summary>
        /// Picture is marshalled as an interface pointer to the StdPicture object. Format follows
        /// the same optional rule as GetData.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void SetData([MarshalAs(UnmanagedType.Interface)] stdole.StdPicture Picture, [Optional] [MarshalAs(UnmanagedType.Struct)] object Format);
    }
    
    /// <summary>
    /// CmdBarButtonClass declares four methods: face copy and paste, plus the Delete and Execute
    /// pair shared with the control and popup classes.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("212A4F76-FEB1-11D1-A8E6-00A0C9A528DB")]
    public class CmdBarButtonClass : ICmdBarButton, CmdBarButton {
        
        /// <summary>
        /// PasteFace shares DispId 3 with ClipboardClass.Clear. DispIds only have to be unique
        /// within one dispatch interface, so the two never collide.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void PasteFace();
        
        /// <summary>
        /// CopyFace takes no arguments, so where the face comes from or goes to is fixed by the COM
        /// object, not by this signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void CopyFace();
        
        /// <summary>
        /// Delete here uses DispId 65547 while CmdBarClass.Delete uses 10. Late-bound code must not
        /// assume one DispId for Delete across every type.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(65547)]
        public virtual extern void Delete();
        
        /// <summary>
        /// Execute has DispId 65548 on the button, control and popup classes alike, so a late-bound
        /// call by that id reaches the method of that name on any of the three.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(65548)]
        public virtual extern void Execute();
    }
    
    /// <summary>
    /// CmdBarClass declares Delete and ShowPopup. A bar comes from CmdBars.Add, from
    /// CmdBars.get__Item, or directly from new CmdBar().
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("6C1E4C39-F46E-11D1-A8E2-00A0C9A528DB")]
    public class CmdBarClass : ICmdBar, CmdBar {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void Delete();
        
        /// <summary>
        /// x and y are optional VARIANTs. Omitting either passes Type.Missing, and the COM side
        /// picks the position.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void ShowPopup([Optional] [MarshalAs(UnmanagedType.Struct)] object x, [Optional] [MarshalAs(UnmanagedType.Struct)] object y);
    }
    
    /// <summary>
    /// CmdBarControlClass itself declares only Delete and Execute, with the same DispIds as the
    /// button and popup classes.
    /// </summary>
    [ComImport()]
    [Guid("63E3DEA6-FA3C-11D1-A8E3-00A0C9A528DB")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CmdBarControlClass : ICmdBarControl, CmdBarControl {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(65547)]
        public virtual extern void Delete();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(65548)]
        public virtual extern void Execute();
    }
    
    /// <summary>
    /// Like CmdBarsClass, this collection both indexes by VARIANT and adds elements. Add returns
    /// its result as a CmdBarControl wrapper.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("6C1E4C3C-F46E-11D1-A8E2-00A0C9A528DB")]
    public class CmdBarControlsClass : ICmdBarControls, CmdBarControls, System.Collections.IEnumerable {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CmdBarControl get__Item([MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Type is required, while Id and Before are optional VARIANTs. So Add(t) passes
        /// Type.Missing for both, and Add(t, Type.Missing, 1) supplies only Before.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CmdBarControl Add(BoControlType Type, [Optional] [MarshalAs(UnmanagedType.Struct)] object Id, [Optional] [MarshalAs(UnmanagedType.Struct)] object Before);
        
        /// <summary>
        /// This uses the same enumerator marshaler as ClassesClass.GetEnumerator. A foreach over
        /// the controls calls it once and then steps through the wrapped IEnumVARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("03DC9566-FEF4-11D1-A8E6-00A0C9A528DB")]
    public class CmdBarPopupClass : ICmdBarPopup, CmdBarPopup {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(65547)]
        public virtual extern void Delete();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(65548)]
        public virtual extern void Execute();
    }
    
    /// <summary>
    /// CmdBarsClass combines lookup by VARIANT, Add by name and position, and enumeration. Each
    /// returned bar is a CmdBar wrapper.
    /// </summary>
    [ComImport()]
    [Guid("6C1E4C36-F46E-11D1-A8E2-00A0C9A528DB")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CmdBarsClass : ICmdBars, CmdBars, System.Collections.IEnumerable {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CmdBar get__Item([MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Name is marshalled as a BSTR and Position as the integer value of BoBarPosition. Neither
        /// is optional, so both must be supplied on every call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CmdBar Add([MarshalAs(UnmanagedType.BStr)] string Name, BoBarPosition Position);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// ColumnClass declares CustomSort and an int-indexed item getter. An instance comes from
    /// ColumnsClass.get__Item or from new Column().
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("26FF8684-7E78-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ColumnClass : IColumn, Column {
        
        /// <summary>
        /// SortOrder is passed as one BSTR. Its format is interpreted entirely by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void CustomSort([MarshalAs(UnmanagedType.BStr)] string SortOrder);
        
        /// <summary>
        /// Unlike the collections, a column's item getter takes an int and returns a VARIANT. The
        /// element type is therefore known only at run time.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get__Item(int Index);
    }
    
    /// <summary>
    /// ColumnsClass has exactly the ClassesClass shape, a VARIANT-indexed item getter plus an
    /// enumerator, but with Column as the element type.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("26FF8681-7E78-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ColumnsClass : IColumns, Columns, System.Collections.IEnumerable {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Column get__Item([MarshalAs(UnmanagedType.Struct)] object Index);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// The class is FHidden, which keeps it out of type-library browsers. It still carries
    /// FCanCreate, so new Command() remains valid.
    /// </summary>
    [ComImport()]
    [Guid("432E0A03-64B9-11D0-8B7A-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CommandClass : ICommand, Command {
        
        /// <summary>
        /// Execute takes no arguments, so which command runs is fixed by the Command object it is
        /// called on, such as one returned by get_ItemID.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(7)]
        public virtual extern void Execute();
    }
    
    /// <summary>
    /// CommandsClass offers two lookups, by int position through get__Item and by BoCommandID
    /// through get_ItemID, plus enumeration. Both lookups are FHidden.
    /// </summary>
    [ComImport()]
    [Guid("432E0A01-64B9-11D0-8B7A-0000C0FDEBE3")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FCanCreate)]
    public class CommandsClass : ICommands, Commands, System.Collections.IEnumerable {
        
        /// <summary>
        /// FHidden hides this from type-library browsers. It stays callable from .NET.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Command get__Item(int Index);
        
        /// <summary>
        /// get_ItemID takes the enum rather than a position, so a command can be found without
        /// knowing its place in the collection. The enum crosses as its underlying integer value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(5)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Command get_ItemID(BoCommandID Id);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Every member of this wrapper is a property getter, with no setters and no methods, so a
    /// condition cannot be changed through it.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("CEB6B203-7918-11D0-AF14-00A0C912DCDC")]
    public class ConditionClass : ICondition, Condition {
        
        /// <summary>
        /// Strings returned from COM properties marshal as BSTR by default, which is why this
        /// getter needs no MarshalAs.
        /// </summary>
        [DispId(1)]
        public virtual extern string Class { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// Object is a property name, not the object keyword, so C# code reads it as
        /// condition.Object without conflict.
        /// </summary>
        [DispId(2)]
        public virtual extern string Object { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// OperandCount pairs with the OperandType indexer below to walk each operand's type by int
        /// index.
        /// </summary>
        [DispId(8)]
        public virtual extern int OperandCount { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// IndexerName renames this indexer in metadata, so other languages see a parameterized
        /// OperandType property while C# writes condition[i].
        /// </summary>
        [DispId(9)]
        [IndexerName("OperandType")]
        public virtual extern string this[int Index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
    
    /// <summary>
    /// ConditionsClass exposes Add, Remove by int, Count, an int indexer and enumeration. Unlike
    /// the collections with get__Item, its DispId 0 item is a true C# indexer.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("CEB6B201-7918-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ConditionsClass : IConditions, Conditions, System.Collections.IEnumerable {
        
        /// <summary>
        /// The signature must stay identical to IConditions.Add, including the [Optional] markers.
        /// Otherwise the class no longer implements the interface slot it forwards to.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Condition Add([MarshalAs(UnmanagedType.BStr)] string Class, [MarshalAs(UnmanagedType.BStr)] string ObjectOrCondition, [Optional] [MarshalAs(UnmanagedType.Struct)] object Operator, [Optional] [MarshalAs(UnmanagedType.Struct)] object Operand1, [Optional] [MarshalAs(UnmanagedType.Struct)] object Operand1Type, [Optional] [MarshalAs(UnmanagedType.Struct)] object Operand2, [Optional] [MarshalAs(UnmanagedType.Struct)] object Operand2Type);
        
        /// <summary>
        /// Remove takes an int position only, not a Condition or a name, so callers must find a
        /// condition's index before removing it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void Remove(int Index);
        
        /// <summary>
        /// Nothing is cached in this wrapper, so each read of Count is a separate COM call; a loop
        /// testing Count makes one call per iteration.
        /// </summary>
        [DispId(3)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// With DispId 0 on an indexer, conditions[i] is the default member both in C# and for
        /// late-bound callers.
        /// </summary>
        [DispId(0)]
        public virtual extern Condition this[int Index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// DataProviderClass has three read-only properties plus methods to load, refresh, edit,
    /// convert, export and switch universe. Three methods are FHidden: Activate, GetXML and
    /// SetSource.
    /// </summary>
    [ComImport()]
    [Guid("BBCAFDF3-6228-11D0-8B78-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class DataProviderClass : IDataProvider, DataProvider {
        
        /// <summary>
        /// Name is get-only here, so this wrapper offers no way to rename the provider.
        /// </summary>
        [DispId(3)]
        public virtual extern string Name { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// Universe returns the same Universe type that ChangeUniverse accepts, so a value read
        /// here fits that parameter.
        /// </summary>
        [DispId(9)]
        public virtual extern Universe Universe { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// Each read of Queries is a separate call into the COM object; nothing is cached in this
        /// wrapper.
        /// </summary>
        [DispId(10)]
        public virtual extern IQueries Queries { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// Activate is FHidden but still callable from .NET. It takes no arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void Activate();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void Refresh();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern void Edit();
        
        /// <summary>
        /// Type selects the conversion through BoConvertToType and CubeNb is a required int.
        /// FileName is an optional VARIANT; omitting it passes Type.Missing and leaves its handling
        /// to the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern void ConvertTo(BoConvertToType Type, int CubeNb, [Optional] [MarshalAs(UnmanagedType.Struct)] object FileName);
        
        /// <summary>
        /// This "public new" hides Object.GetType on the class as well. Code that needs the .NET
        /// type must call it through an object reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(18)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public new virtual extern string GetType();
        
        /// <summary>
        /// Load and Unload take no arguments, and this wrapper enforces no order between them, so
        /// any sequencing rule lies with the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern void Load();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern void Unload();
        
        /// <summary>
        /// ConnectionName crosses as a BSTR and ConnectionType as the BoConnectionType integer.
        /// Both are required.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(23)]
        public virtual extern void ExportToRDBMS([MarshalAs(UnmanagedType.BStr)] string ConnectionName, BoConnectionType ConnectionType);
        
        /// <summary>
        /// newUniverse is passed in as an interface pointer to a Universe wrapper. A value read
        /// from the Universe property matches this type.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(24)]
        public virtual extern void ChangeUniverse([In] [MarshalAs(UnmanagedType.Interface)] Universe newUniverse);
        
        /// <summary>
        /// The result is a VARIANT, so its .NET type depends on what the COM object places in it,
        /// and callers must test or cast it. strDocName is optional and passes Type.Missing when
        /// omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(25)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetXML([MarshalAs(UnmanagedType.BStr)] string strDPUserName, [Optional] [MarshalAs(UnmanagedType.Struct)] object strDocName);
        
        /// <summary>
        /// Key and the two IDs are plain 32-bit ints passed by value. No range check is done on the
        /// managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(29)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool SetSource(int key, [MarshalAs(UnmanagedType.BStr)] string newSourceName, int newSourceID, int newDomainID);
    }
}
