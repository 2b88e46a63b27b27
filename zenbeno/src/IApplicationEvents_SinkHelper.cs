/*
 * Receives application-level document notifications through IApplicationEvents and passes each one
 * to the delegate in its matching public field, with the same arguments. When that field is null,
 * the notification is dropped silently. DocumentBeforeRefresh, DocumentBeforeClose and
 * DocumentBeforeSave pass cancel by reference, so a handler's change reaches the caller. Nothing
 * in this class assigns a non-null delegate.
 */
using System.Runtime.InteropServices;

namespace zenbeno
{
    /// <summary>
    /// ClassInterfaceType.None exposes the class to COM only through the interfaces it implements,
    /// and FHidden marks the type as hidden in the type library.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class IApplicationEvents_SinkHelper : IApplicationEvents
    {
        /// <summary>
        /// Each field holds the handler for one event. Assigning the field replaces any earlier
        /// handler, and a combined delegate runs its handlers in order.
        /// </summary>
        public IApplicationEvents_DocumentOpenEventHandler m_DocumentOpenDelegate;

        public IApplicationEvents_DocumentAfterRefreshEventHandler m_DocumentAfterRefreshDelegate;

        public IApplicationEvents_DocumentActivateEventHandler m_DocumentActivateDelegate;

        public IApplicationEvents_DocumentDeactivateEventHandler m_DocumentDeactivateDelegate;

        public IApplicationEvents_NewDocumentEventHandler m_NewDocumentDelegate;

        public IApplicationEvents_DocumentBeforeRefreshEventHandler m_DocumentBeforeRefreshDelegate;

        public IApplicationEvents_DocumentBeforeCloseEventHandler m_DocumentBeforeCloseDelegate;

        public IApplicationEvents_DocumentBeforeSaveEventHandler m_DocumentBeforeSaveDelegate;

        /// <summary>
        /// Set to 0 by the constructor; nothing in this class reads or changes it afterwards.
        /// </summary>
        public int m_dwCookie;

        public void DocumentOpen(IDocument document)
        {
            if ((m_DocumentOpenDelegate != null))
            {
                m_DocumentOpenDelegate(document);
                return;
            }
        }

        public void DocumentAfterRefresh(IDocument document)
        {
            if ((m_DocumentAfterRefreshDelegate != null))
            {
                m_DocumentAfterRefreshDelegate(document);
                return;
            }
        }

        public void DocumentActivate(IDocument document)
        {
            if ((m_DocumentActivateDelegate != null))
            {
                m_DocumentActivateDelegate(document);
                return;
            }
        }

        public void DocumentDeactivate(IDocument document)
        {
            if ((m_DocumentDeactivateDelegate != null))
            {
                m_DocumentDeactivateDelegate(document);
                return;
            }
        }

        public void NewDocument(IDocument document)
        {
            if ((m_NewDocumentDelegate != null))
            {
                m_NewDocumentDelegate(document);
                return;
            }
        }

        /// <summary>
        /// With no delegate set, cancel keeps the value the caller passed in. With a combined
        /// delegate, the value left by the last handler is what goes back.
        /// </summary>
        public void DocumentBeforeRefresh(IDocument document, ref bool cancel)
        {
            if ((m_DocumentBeforeRefreshDelegate != null))
            {
                m_DocumentBeforeRefreshDelegate(document
                            , ref cancel);
                return;
            }
        }

        public void DocumentBeforeClose(IDocument document, ref bool cancel)
        {
            if ((m_DocumentBeforeCloseDelegate != null))
            {
                m_DocumentBeforeCloseDelegate(document
                            , ref cancel);
                return;
            }
        }

        public void DocumentBeforeSave(IDocument document, ref bool cancel)
        {
            if ((m_DocumentBeforeSaveDelegate != null))
            {
                m_DocumentBeforeSaveDelegate(document
                            , ref cancel);
                return;
            }
        }

        /// <summary>
        /// Being internal, this constructor can only be called inside this assembly. The explicit
        /// resets match the default values that int and reference fields already have.
        /// </summary>
        internal IApplicationEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_DocumentOpenDelegate = null;
            this.m_DocumentAfterRefreshDelegate = null;
            this.m_DocumentActivateDelegate = null;
            this.m_DocumentDeactivateDelegate = null;
            this.m_NewDocumentDelegate = null;
            this.m_DocumentBeforeRefreshDelegate = null;
            this.m_DocumentBeforeCloseDelegate = null;
            this.m_DocumentBeforeSaveDelegate = null;
            return;
        }
    }
}
