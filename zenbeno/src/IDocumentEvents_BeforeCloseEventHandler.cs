/*
 * Handler for IDocumentEvents.BeforeClose; writes to the by-reference Cancel reach the raiser.
 */
using System.Runtime.InteropServices;

namespace zenbeno
{
    [ComVisible(false)]
    public delegate void IDocumentEvents_BeforeCloseEventHandler(ref bool Cancel);
}
