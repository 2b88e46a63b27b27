namespace zenbeno
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// FHidden keeps the coclass out of type library browsers; scripts are obtained from other
    /// library objects.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FCanCreate), Guid("C77DECB1-6555-11D0-8B7A-0000C0FDEBE3")]
    public class ScriptClass : IScript, Script
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void Execute();
        /// <summary>
        /// User is optional; an omitted value is passed as a missing VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern void Send([Optional, MarshalAs(UnmanagedType.Struct), In] object User);
    }
}
