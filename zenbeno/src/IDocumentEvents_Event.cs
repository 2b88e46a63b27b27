namespace zenbeno
{
    using System.Runtime.InteropServices;
    using System.Threading;

    /// <summary>
    /// The events of a document as .NET events. ComEventInterface hands each subscription to
    /// IDocumentEvents_EventProvider, which advises a sink on the connection point.
    /// </summary>
    [ComEventInterface(typeof(IDocumentEvents), typeof(IDocumentEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface IDocumentEvents_Event
    {
        event IDocumentEvents_BeforeSaveEventHandler BeforeSave;
        event IDocumentEvents_OpenEventHandler Open;
        event IDocumentEvents_ActivateEventHandler Activate;
        event IDocumentEvents_DeactivateEventHandler Deactivate;
        event IDocumentEvents_BeforeCloseEventHandler BeforeClose;
        event IDocumentEvents_AfterRefreshEventHandler AfterRefresh;
        event IDocumentEvents_BeforeRefreshEventHandler BeforeRefresh;
    }

    /// <summary>
    /// A document, as Documents.OpenFromEnterprise returns it: IDocument with its events.
    /// </summary>
    [ComImport]
    [Guid("A2AD6F05-5766-11D0-AF14-00A0C912DCDC")]
    public interface Document : IDocument, IDocumentEvents_Event
    {
    }

    /// <summary>
    /// The events of IDocumentEvents_Event, each handed to its add_ and remove_ method.
    /// </summary>
    internal sealed partial class IDocumentEvents_EventProvider
    {
        event IDocumentEvents_BeforeSaveEventHandler IDocumentEvents_Event.BeforeSave { add { this.add_BeforeSave(value); } remove { this.remove_BeforeSave(value); } }
        event IDocumentEvents_OpenEventHandler IDocumentEvents_Event.Open { add { this.add_Open(value); } remove { this.remove_Open(value); } }
        event IDocumentEvents_ActivateEventHandler IDocumentEvents_Event.Activate { add { this.add_Activate(value); } remove { this.remove_Activate(value); } }
        event IDocumentEvents_DeactivateEventHandler IDocumentEvents_Event.Deactivate { add { this.add_Deactivate(value); } remove { this.remove_Deactivate(value); } }
        event IDocumentEvents_BeforeCloseEventHandler IDocumentEvents_Event.BeforeClose { add { this.add_BeforeClose(value); } remove { this.remove_BeforeClose(value); } }
        event IDocumentEvents_AfterRefreshEventHandler IDocumentEvents_Event.AfterRefresh { add { this.add_AfterRefresh(value); } remove { this.remove_AfterRefresh(value); } }
        event IDocumentEvents_BeforeRefreshEventHandler IDocumentEvents_Event.BeforeRefresh { add { this.add_BeforeRefresh(value); } remove { this.remove_BeforeRefresh(value); } }

        ~IDocumentEvents_EventProvider()
        {
            this.Cleanup();
        }

        /// <summary>
        /// The cleanup Dispose and the finalizer run: every sink still advised is unadvised and
        /// the connection point is released.
        /// </summary>
        private void Cleanup()
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint != null)
                {
                    foreach (IDocumentEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                    {
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
    }
}
