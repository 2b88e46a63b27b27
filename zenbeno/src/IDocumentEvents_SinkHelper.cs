/*
 * Forwards per-document notifications from IDocumentEvents to delegates kept in public fields, one
 * per event. Each method calls its delegate when the field is set and otherwise returns without
 * effect, so events with no handler are ignored. Unlike the application-level sink, these methods
 * carry no document argument. BeforeSave, BeforeClose and BeforeRefresh pass cancel by reference
 * so that a handler can change it.
 */
using System.Runtime.InteropServices;

namespace zenbeno
{
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class IDocumentEvents_SinkHelper : IDocumentEvents
    {
        public IDocumentEvents_BeforeSaveEventHandler m_BeforeSaveDelegate;

        public IDocumentEvents_OpenEventHandler m_OpenDelegate;

        public IDocumentEvents_ActivateEventHandler m_ActivateDelegate;

        public IDocumentEvents_DeactivateEventHandler m_DeactivateDelegate;

        public IDocumentEvents_BeforeCloseEventHandler m_BeforeCloseDelegate;

        public IDocumentEvents_AfterRefreshEventHandler m_AfterRefreshDelegate;

        public IDocumentEvents_BeforeRefreshEventHandler m_BeforeRefreshDelegate;

        /// <summary>
        /// Zero after construction; this class never reads or writes it again.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// When no handler is set, cancel goes back unchanged; otherwise it holds whatever the
        /// handler left in it.
        /// </summary>
        public void BeforeSave(ref bool cancel)
        {
            if ((m_BeforeSaveDelegate != null))
            {
                m_BeforeSaveDelegate(ref cancel);
                return;
            }
        }

        public void Open()
        {
            if ((m_OpenDelegate != null))
            {
                m_OpenDelegate();
                return;
            }
        }

        public void Activate()
        {
            if ((m_ActivateDelegate != null))
            {
                m_ActivateDelegate();
                return;
            }
        }

        public void Deactivate()
        {
            if ((m_DeactivateDelegate != null))
            {
                m_DeactivateDelegate();
                return;
            }
        }

        public void BeforeClose(ref bool cancel)
        {
            if ((m_BeforeCloseDelegate != null))
            {
                m_BeforeCloseDelegate(ref cancel);
                return;
            }
        }

        public void AfterRefresh()
        {
            if ((m_AfterRefreshDelegate != null))
            {
                m_AfterRefreshDelegate();
                return;
            }
        }

        public void BeforeRefresh(ref bool cancel)
        {
            if ((m_BeforeRefreshDelegate != null))
            {
                m_BeforeRefreshDelegate(ref cancel);
                return;
            }
        }

        /// <summary>
        /// Only code in this assembly can construct the sink. Every delegate field starts null, so
        /// each event is ignored until a handler is assigned.
        /// </summary>
        internal IDocumentEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_BeforeSaveDelegate = null;
            this.m_OpenDelegate = null;
            this.m_ActivateDelegate = null;
            this.m_DeactivateDelegate = null;
            this.m_BeforeCloseDelegate = null;
            this.m_AfterRefreshDelegate = null;
            this.m_BeforeRefreshDelegate = null;
            return;
        }
    }
}
