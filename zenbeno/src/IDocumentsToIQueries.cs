namespace zenbeno {
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport]
    [Guid("A2AD6F03-5766-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDocuments : System.Collections.IEnumerable {
        /// <summary>
        /// <para>Open an existing document and return a handle to it.</para>
        /// </summary>
        /// <param name="FileName">Property FileName as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        /// <param name="NoAutomaticRefresh">Property NoAutomaticRefresh as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        /// <param name="ReadOnly">Property ReadOnly as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        /// <param name="Password">Property Password as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        /// <param name="WriteResPassword">Property WriteResPassword as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        IDocument Open([MarshalAs(UnmanagedType.Struct), Optional()] object FileName,
                        [MarshalAs(UnmanagedType.Struct), Optional()] object NoAutomaticRefresh,
                        [MarshalAs(UnmanagedType.Struct), Optional()] object ReadOnly,
                        [MarshalAs(UnmanagedType.Struct), Optional()] object Password,
                        [MarshalAs(UnmanagedType.Struct), Optional()] object WriteResPassword);
        
        /// <summary>
        /// Download a document from remote location.
        /// </summary>
        /// <param name="Name">Property Name as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        /// <param name="DestDir">Property DestDir as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void Receive([MarshalAs(UnmanagedType.Struct), Optional()] object Name,
                    [MarshalAs(UnmanagedType.Struct), Optional()] object DestDir);
        
        /// <summary>
        /// <para>Open a blank document.</para>
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        IDocument Add();
        
        /// <summary>
        /// Download a document from Document Store.
        /// </summary>
        /// <param name="DocId">Property DocId as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        /// <param name="BatchID">Property BatchID as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        /// <param name="RepoId">Property RepoId as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        /// <param name="DestDir">Property DestDir as BSTR&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void ReceiveFromDAS(int DocId,
                            int BatchID,
                            int RepoId,
                            [MarshalAs(UnmanagedType.BStr)] string DestDir);
        
        /// <summary>
        /// Retrieve a document by index
        /// </summary>
        /// <param name="Index">Property Index as VARIANT&lt;br/&gt;&lt;para&gt;[in]</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        IDocument get__Item([MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Determines if a document contains macros.
        /// </summary>
        /// <param name="FileName">Property FileName as BSTR&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        BoDocumentMacroState DocumentContainsMacros([MarshalAs(UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// <para>Open an existing document and return a handle to it.</para>
        /// </summary>
        /// <param name="FileName">Property FileName as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        /// <param name="NoAutomaticRefresh">Property NoAutomaticRefresh as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        /// <param name="ReadOnly">Property ReadOnly as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        /// <param name="Password">Property Password as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        /// <param name="WriteResPassword">Property WriteResPassword as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        /// <param name="QueryString">Property QueryString as VARIANT&lt;br/&gt;&lt;para&gt;[in, optional]</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        IDocument OpenEx([MarshalAs(UnmanagedType.Struct), Optional()] object FileName,
                        [MarshalAs(UnmanagedType.Struct), Optional()] object NoAutomaticRefresh,
                        [MarshalAs(UnmanagedType.Struct), Optional()] object ReadOnly,
                        [MarshalAs(UnmanagedType.Struct), Optional()] object Password,
                        [MarshalAs(UnmanagedType.Struct), Optional()] object WriteResPassword,
                        [MarshalAs(UnmanagedType.Struct), Optional()] object QueryString);

        /// <summary>
        /// Download a document from Enterprise Repository.
        /// </summary>
        /// <param name="DocumentId">Property DocumentId as LONG</param>
        /// <param name="DocName">Property DocName as VARIANT</param>
        /// <param name="Domain">Property Domain as VARIANT</param>
        /// <param name="DocDate">Property DocDate as LONG</param>
        /// <param name="DocSize">Property DocSize as ULONG</param>
        /// <param name="repoType">Property repoType as LONG</param>
        /// <param name="DestDir">Property DestDir as VARIANT</param>
        /// <param name="sToken">Property sToken as VARIANT</param> 
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void ReceiveEx(int DocumentId,
                        [MarshalAs(UnmanagedType.Struct)] object DocName,
                        [MarshalAs(UnmanagedType.Struct)] object Domain,
                        int DocDate,
                        uint DocSize,
                        int repoType,
                        [MarshalAs(UnmanagedType.Struct)] object DestDir,
                        [MarshalAs(UnmanagedType.Struct)] object sToken);

        /// <summary>
        /// <para>Opens an existing document from the Enterprise repository and returns a handle to it.</para>
        /// </summary>
        /// <param name="Name">Property Name as BSTR</param>
        /// <param name="Folder">Property Folder as BSTR</param>
        /// <param name="FolderKind">Property FolderKind as BoEnterpriseFolderKind</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        IDocument OpenFromEnterprise([MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.BStr)] string Folder, BoEnterpriseFolderKind FolderKind);

        /// <summary>
        /// <para>Pops up the Enterprise dialog window, proceeds with the opening of a document and returns a handle to it.</para>
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        IDocument OpenFromEnterpriseDialog();
        
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM. The server returns an IEnumVARIANT, and the
        /// custom marshaler wraps it as a .NET IEnumerator, so foreach over the collection works.
        /// The new modifier hides IEnumerable.GetEnumerator so that calls bind to this marshaled
        /// version. FRestricted marks the member as restricted, which hides it from type browsers
        /// but does not stop it from being called. The marshaler name must stay as one
        /// assembly-qualified string split across two literals. Breaking the split inside "Version"
        /// changes nothing, but any altered character makes marshaler lookup fail when the
        /// enumerator is first requested.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, V" +
            "ersion=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        new System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// This function returns a description of a column in a VBA cube.
    /// </summary>
    [ComImport]
    [Guid("2CCEEB2D-CA05-11D1-A554-0000C0EAEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDpVBAColumn {
        /// <summary>
        /// <para>Returns one of the properties in the VBA cube&apos;s element</para>
        /// </summary>
        /// <param name="Index">Property Index as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        object get__Item(int Index);
        
        /// <summary>
        /// <para>Set one of the properties in the VBA cube&apos;s element</para>
        /// </summary>
        /// <param name="Index">Property Index as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        /// <param name="p1">Property p1 as VARIANT&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        void set__Item(int Index, [MarshalAs(UnmanagedType.Struct)] object p1);

        /// <summary>
        /// Add a column to a VBA cube
        /// </summary>
        /// <param name="newValue">Property newValue as VARIANT&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int Add([MarshalAs(UnmanagedType.Struct)] object newValue);
        
        /// <summary>
        /// Delete a column in a VBA cube
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Delete();
        
        /// <summary>
        /// <para>Specifies the index of the column that defines the hierarchy containing this column, or 0 to indicate that this column is stored at the top level.</para>
        /// </summary>
        /// <param name="Index">Property Index as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void SetHierarchy(int Index);
        
        /// <summary>
        /// Specifies the column name of the column that defines the hierarchy containing this column, specifies the name of the hierarchy at the top level, or empty to indicate that this column is a single dimension column.
        /// </summary>
        /// <param name="Name">Property Name as BSTR&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void SetHierarchyName([MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// The CustomSort method returns a text string containing data needed to use a column to define a custom sort.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        string GetCustomSort();

        /// <summary>
        /// The CustomSort method specifies data needed to use a column to define a custom sort.
        /// </summary>
        /// <param name="aCustomSort">Property CustomSort Text to be set in VBA Cube&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        int SetCustomSort([MarshalAs(UnmanagedType.Struct)] object aCustomSort);
        
        /// <summary>
        /// Retrieve the name of the column defining the hierarchy to which this column belongs
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        string GetHierarchyName();
    }
    
    /// <summary>
    /// This collection describes the VBA cube columns.
    /// </summary>
    [ComImport]
    [Guid("2CCEEB2A-CA05-11D1-A554-0000C0EAEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDpVBAColumns : System.Collections.IEnumerable {
        /// <summary>
        /// Returns the n-th element of the collection. Use an  integer value NOT  the name of the column
        /// </summary>
        /// <param name="Index">Property Index as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        DpVBAColumn get__Item(int Index);
        
        /// <summary>
        /// Number of columns in the VBA Cube
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetNbColumns(int nNewValue);
        
        /// <summary>
        /// <para>Adds a column and returns its index.</para>
        /// </summary>
        /// <param name="sColName">Property sColName as BSTR&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int Add([MarshalAs(UnmanagedType.BStr)] string sColName);
        
        /// <param name="newValue">Property newValue as VARIANT&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int AddLine([MarshalAs(UnmanagedType.Struct)] object newValue);
        
        /// <summary>
        /// Dynamically set the column index position
        /// </summary>
        /// <param name="Value">Property Value as VARIANT&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        int SetColumnMapping([MarshalAs(UnmanagedType.Struct)] object Value);
        
        /// <summary>
        /// Enumerator for the cube column collection. It uses the same DISPID_NEWENUM marshaling as
        /// the document collection. Items come back as whatever the server's IEnumVARIANT yields,
        /// typed as object, so callers must cast each element themselves. The indexer above accepts
        /// an integer position only, never a column name. Enumeration is the way to visit columns
        /// without knowing their count. SetNbColumns changes the count on the server, so any
        /// enumerator taken before that call may no longer reflect the collection.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, V" +
            "ersion=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        new System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// This collection returns the VBA Cubes.
    /// </summary>
    [ComImport]
    [Guid("2CCEEB24-CA05-11D1-A554-0000C0EAEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDpVBACubes : System.Collections.IEnumerable {
        /// <summary>
        /// Returns the n-th VBA cube.
        /// </summary>
        /// <param name="Index">Property Index as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        DpVBACube get__Item(int Index);
        
        /// <summary>
        /// Sets the number of VBA cubes.
        /// </summary>
        /// <param name="nNewValue">Property nNewValue as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void SetNbCubes(int nNewValue);
        
        /// <summary>
        /// Enumerator for the cube collection, marshaled from DISPID_NEWENUM in the same way as the
        /// other collections. The indexer takes an integer position only. SetNbCubes resizes the
        /// collection on the server, so an enumerator obtained before resizing should not be reused
        /// after it.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, V" +
            "ersion=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        new System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// This class offers methods for dealing with VBA Cubes.
    /// </summary>
    [ComImport]
    [Guid("2CCEEB21-CA05-11D1-A554-0000C0EAEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDpVBAInterface {
        /// <summary>
        /// Perform a data integrity check.
        /// </summary>
        /// <param name="Level">Property Level as BoCheckLevel&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void CheckDataIntegrity(BoCheckLevel Level);

        /// <param name="longVal">Property longVal as LONG_PTR&lt;br/&gt;&lt;para&gt;[in]</param>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        object Private(int longVal);
    }
    
    /// <summary>
    /// Dispatch-only interface for a list of values, with no Guid-independent fallback; the Guid
    /// and DispIds must match the server. Purge only drops the locally held values. Refresh fetches
    /// them again from the server, so calling Purge and then Refresh gives a list rebuilt from
    /// current server data. Edit opens the list interactively, so it needs a session that can show
    /// user interface. An unattended automation run should not call it.
    /// </summary>
    [ComImport]
    [Guid("14562D84-F9EA-11D1-9B65-0000C02DECE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IListOfValues {
        /// <summary>
        /// Re-fetch the list of values from the server.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Refresh();

        /// <summary>
        /// Clear the local list of values from memory.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Purge();
        
        /// <summary>
        /// Bring up the list of values for editing.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Edit();
    }
    
    /// <summary>
    /// <para>This collection returns the list of the VBA Macros.</para>
    /// </summary>
    [ComImport]
    [Guid("7DC2DDAF-ADA7-4644-8853-0AF23D7EDAD5")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IMacros : System.Collections.IEnumerable {
        /// <summary>
        /// <para>Retrieve a VBA macro by index.</para>
        /// </summary>
        /// <param name="Index">Property Index as VARIANT&lt;br/&gt;&lt;para&gt;[in]</param>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        string get__Item([MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Enumerator for the macro collection, marshaled from DISPID_NEWENUM. The indexer returns
        /// a BSTR rather than an interface, so each enumerated element is expected to be a string,
        /// but it is still typed as object and must be cast. The index parameter is a VARIANT, so
        /// both numeric and other key types are passed through unchanged to the server.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, V" +
            "ersion=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        new System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// This collection stores the list of objects.
    /// </summary>
    [ComImport]
    [Guid("5A8FFBD4-8028-11D1-8BFC-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IObjects : System.Collections.IEnumerable {
        /// <summary>
        /// Returns an Object by name
        /// </summary>
        /// <param name="Index">Property Index as VARIANT&lt;br/&gt;&lt;para&gt;[in]</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        Object get__Item([MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Enumerator for the object collection, marshaled from DISPID_NEWENUM. The indexer takes a
        /// VARIANT index, so the server decides whether a number or a name is accepted. The
        /// elements yielded here are typed as object and need casting before use.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, V" +
            "ersion=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        new System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Provide a set interface for defining pivot columns and non-pivot columns
    /// </summary>
    [ComImport]
    [Guid("EE4102DA-074E-11D2-A591-0000C0EAEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IPivot {
        /// <summary>
        /// <para>The pivot columns.</para>
        /// </summary>
        /// <param name="Index">Property Index as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        DocumentVariable get_Rows(int Index);
        
        /// <summary>
        /// <para>The pivot columns.</para>
        /// </summary>
        /// <param name="Index">Property Index as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        /// <param name="p1">Property p1 as DocumentVariable&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        void set_Rows(int Index, [MarshalAs(UnmanagedType.Interface)] DocumentVariable p1);

        /// <summary>
        /// <para>The non-pivot columns that make up the body of the table.</para>
        /// </summary>
        /// <param name="Index">Property Index as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        DocumentVariable get_Body(int Index);

        /// <summary>
        /// <para>The non-pivot columns that make up the body of the table.</para>
        /// </summary>
        /// <param name="Index">Property Index as LONG&lt;br/&gt;&lt;para&gt;[in]</param>
        /// <param name="p1">Property p1 as DocumentVariable&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        void set_Body(int Index, [MarshalAs(UnmanagedType.Interface)] DocumentVariable p1);
        
        /// <summary>
        /// Applies the pivot.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Apply();

        /// <summary>
        /// <para>Resets the rows and body to their default.</para>
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Reset();
    }
    
    /// <summary>
    /// This interface returns individual predefined condition properties.
    /// </summary>
    [ComImport]
    [Guid("886058E7-80FC-11D1-8BFC-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [DefaultMember("_Name")]
    public interface IPredefinedCondition : System.Collections.IEnumerable {
        /// <summary>
        /// Enumerator exposed by a single predefined condition, marshaled from DISPID_NEWENUM in
        /// the same way as the collections. The new modifier makes foreach bind to this marshaled
        /// enumerator instead of the inherited IEnumerable member.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, V" +
            "ersion=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        new System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Dispatch-only collection of predefined conditions. Unlike the other collections in this file
    /// it does not derive from IEnumerable and has no DISPID_NEWENUM member, so foreach cannot be
    /// used on it. The only access is through get__Item at DispId 0, the default member, with a
    /// VARIANT index passed unchanged to the server.
    /// </summary>
    [ComImport]
    [Guid("886058E4-80FC-11D1-8BFC-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IPredefinedConditions {
        /// <summary>
        /// <para>Retrieves information about a predefined condition by index.</para>
        /// </summary>
        /// <param name="Index">Property Index as VARIANT&lt;br/&gt;&lt;para&gt;[in]</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName()]
        PredefinedCondition get__Item([MarshalAs(UnmanagedType.Struct)] object Index);
    }
    
    /// <summary>
    /// The collection of query objects.
    /// </summary>
    [ComImport]
    [Guid("13319970-7512-11D0-8B8D-0000C0FDEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IQueries : System.Collections.IEnumerable {
        /// <summary>
        /// Adds a Query in our Collection.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        Query Add();
        
        /// <summary>
        /// Current instance of our Query collection.
        /// </summary>
        /// <param name="Index">Property Index as VARIANT&lt;br/&gt;&lt;para&gt;[in]</param>
        [DispId(0)]
        Query this[[MarshalAs(UnmanagedType.Struct)] object Index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(3)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; }
        
        /// <summary>
        /// Enumerator for the query collection, marshaled from DISPID_NEWENUM. Add, at DispId 8,
        /// returns the new Query, so a caller can configure it without looking it up again by
        /// index. An enumerator obtained before Add may not include the new query, so take a fresh
        /// one afterwards.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, V" +
            "ersion=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
