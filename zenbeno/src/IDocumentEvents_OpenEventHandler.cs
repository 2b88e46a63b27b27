/*
 * Handler signature matching IDocumentEvents.Open; it takes no arguments and is hidden from COM.
 */
using System.Runtime.InteropServices;

namespace zenbeno
{
    [ComVisible(false)]
    public delegate void IDocumentEvents_OpenEventHandler();
}
