/*
 * Declares two COM-imported classes whose members have no managed bodies: each call is routed by
 * the runtime to the COM object created from the class GUID. DataProvidersClass exposes a
 * collection of DataProvider objects that can be added to, indexed, counted and enumerated.
 * DocAgentOptionClass exposes two operations. Neither class keeps managed state, so all state
 * lives in the COM object. Strings cross as BSTR and object parameters as VARIANT.
 */
namespace zenbeno
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// ComImport with FCanCreate lets new DataProvidersClass() create the COM object by this GUID.
	/// ClassInterfaceType.None means no class interface is generated, so callers reach members
	/// through the implemented interfaces.
	/// </summary>
	[System.Runtime.InteropServices.ComImportAttribute()]
	[System.Runtime.InteropServices.GuidAttribute("BBCAFDF1-6228-11D0-8B78-0000C0FDEBE3")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
	[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public class DataProvidersClass : zenbeno.IDataProviders, zenbeno.DataProviders, System.Collections.IEnumerable
	{
		/// <summary>
		/// The universe name crosses as a BSTR. The folder argument is marshalled as a VARIANT and,
		/// being optional, may be left out by the caller. The result comes back as a COM interface
		/// pointer wrapped as a DataProvider.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(4)]
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern zenbeno.DataProvider AddQueryTechnique([MarshalAs(UnmanagedType.BStr)] System.String UniverseName, [Optional(), MarshalAs(UnmanagedType.Struct)] object UniverseEnterpriseFolder);

		/// <summary>
		/// DispId 0 makes this indexer the default member, so late-bound callers can index the
		/// collection directly. Index is passed as a VARIANT, which leaves its interpretation to
		/// the COM object.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(0)]
		public virtual extern zenbeno.DataProvider this[[MarshalAs(UnmanagedType.Struct)] object Index] { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

		/// <summary>
		/// Read-only, and each read goes to the COM object rather than to a managed field.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(3)]
		public virtual extern int Count { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

		/// <summary>
		/// procName is passed as a BSTR, and the result comes back as a DataProvider interface.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(6)]
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern zenbeno.DataProvider AddDPVBA([MarshalAs(UnmanagedType.BStr)] System.String procName);

		/// <summary>
		/// Hidden from type-library browsers. Both the optional name and the result are VARIANTs,
		/// so the caller must cast the returned object.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(7)]
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
		[return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
		public virtual extern object GetXML([Optional(), MarshalAs(UnmanagedType.Struct)] object strDocName);

		/// <summary>
		/// Same marshalling as AddQueryTechnique, but under DispId 8 and hidden from browsers.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(8)]
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
		[return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern zenbeno.DataProvider AddQueryTechniqueEx([MarshalAs(UnmanagedType.BStr)] System.String UniverseName, [Optional(), MarshalAs(UnmanagedType.Struct)] object EnterpriseFolderPath);

		/// <summary>
		/// DispId -4 is the standard COM new-enum id. The custom marshaler wraps the returned
		/// IEnumVARIANT as an IEnumerator, which is what lets foreach walk the collection.
		/// FRestricted keeps it out of macro-language view.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(-4)]
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
		[return: System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern System.Collections.IEnumerator GetEnumerator();
	}

	/// <summary>
	/// Same COM import pattern as DataProvidersClass, bound to a different GUID.
	/// </summary>
	[System.Runtime.InteropServices.ComImportAttribute()]
	[System.Runtime.InteropServices.GuidAttribute("45F05AA1-9C79-11D0-AF14-00A0C912DCDC")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
	[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public class DocAgentOptionClass : zenbeno.IDocAgentOption, zenbeno.DocAgentOption
	{
		/// <summary>
		/// Takes no arguments and returns nothing, so any effect happens only inside the COM
		/// object.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(23)]
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void ResetToDefault();

		/// <summary>
		/// The int result is returned as the COM object produces it, and its meaning is defined
		/// there.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(24)]
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern int Send();
	}
}
