/*
 * Handler signature matching IDocumentEvents.AfterRefresh; it takes no arguments and is hidden
 * from COM.
 */
using System.Runtime.InteropServices;

namespace zenbeno
{
    [ComVisible(false)]
    public delegate void IDocumentEvents_AfterRefreshEventHandler();
}
