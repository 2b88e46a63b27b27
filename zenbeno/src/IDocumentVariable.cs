/*
 * Declares a dispatch-only COM interface for a single document variable. It exposes read-only
 * name, formula, qualification and data-provider flag, plus a Delete call and value retrieval by
 * evaluation mode. Every call goes through IDispatch by the DispId on its member, so the host
 * resolves members at run time.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace zenbeno
{
    /// <summary>
    /// With ComImport, this Guid binds the interface to the host's existing COM interface, so it
    /// must stay unchanged.
    /// </summary>
    [Guid("5825DB68-FEC5-11D1-A588-0000C0EAEBE3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDocumentVariable
    {
        /// <summary>
        /// Values are returned as a VARIANT whose contents depend on EvaluationMode, so callers
        /// must check the runtime type.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_Values(BoEvaluationMode EvaluationMode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        void Delete();

        /// <summary>
        /// Name, Formula, Qualification and IsDataProviderObject have getters only, so this
        /// interface cannot change them.
        /// </summary>
        [DispId(3)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)] get; }

        [DispId(4)]
        string Formula { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)] get; }

        [DispId(5)]
        BoObjectQualification Qualification { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)] get; }

        [DispId(6)]
        bool IsDataProviderObject { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)] get; }
    }
}
