/*
 * Handler signature matching IDocumentEvents.Deactivate; it takes no arguments and is hidden from
 * COM.
 */
using System.Runtime.InteropServices;

namespace zenbeno
{
    [ComVisible(false)]
    public delegate void IDocumentEvents_DeactivateEventHandler();
}
