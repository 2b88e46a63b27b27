/*
 * Wraps a hidden COM object that returns, one index at a time, the title, user name, database name
 * and two password variable names of a security prompt.
 */
namespace zenbeno
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("726D2F2B-9EE2-11D0-AF14-00A0C912DCDC"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FCanCreate), ComImport]
    public class SecurityPromptsClass : ISecurityPrompts, SecurityPrompts
    {
        /// <summary>
        /// The five strings come back as out BSTRs converted to managed strings, and the bool is
        /// the server's answer for that Index.
        /// </summary>
        [DispId(4), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool GetPrompt([In] int Index, [MarshalAs(UnmanagedType.BStr)] out string sTitle, [MarshalAs(UnmanagedType.BStr)] out string sUserName, [MarshalAs(UnmanagedType.BStr)] out string sUserPasswordVarName, [MarshalAs(UnmanagedType.BStr)] out string sDBName, [MarshalAs(UnmanagedType.BStr)] out string sDBPasswordVarName);
    }
}
