/*
 * Declares the application's dispatch interface, its outgoing event interface, the .NET events and
 * delegates built on it, and the cleanup half of the event provider. A handler added to an event
 * on Application reaches IApplicationEvents_EventProvider through ComEventInterface, and the
 * provider's explicit event accessors forward it to the add_ or remove_ method of the same event.
 * The provider keeps its state in m_ConnectionPoint and m_aEventSinkHelpers, and Cleanup only
 * touches them while holding the provider's monitor. When the provider is collected, its finalizer
 * calls Cleanup, which unadvises each sink by its cookie and then releases the connection point.
 */
namespace zenbeno
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Threading;

    /// <summary>
    /// Dispatch interface of the application object, holding the members the audit calls. Logon
    /// takes the same arguments as ApplicationClass.Logon; ThreeTier and Offline default to false,
    /// so a four-argument call logs on directly and online.
    /// </summary>
    [ComImport]
    [Guid("4D893E91-C137-4E1E-A2E7-4D41AC74E1A3")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IApplication
    {
        /// <summary>
        /// The object comes back typed as the coclass interface Application, so one reference gives
        /// both the dispatch members and the .NET events.
        /// </summary>
        [DispId(1)]
        Application Application { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }
        /// <summary>
        /// Getter and setter share DispId 5; IDispatch tells them apart by invoke kind (property
        /// get or put), not by number. Interactive below works the same way.
        /// </summary>
        [DispId(5)]
        bool Visible { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] set; }
        [DispId(6)]
        bool Interactive { [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] set; }
        [DispId(7)]
        Documents Documents { [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] get; }
        /// <summary>
        /// Calls on an IDispatch interface go through Invoke by DispId, so these numbers, not the
        /// order of members, must match the type library.
        /// </summary>
        [DispId(25), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Quit();
        /// <summary>
        /// The bool result is handed back unchanged, so callers must test it; the strings are [In]
        /// BSTRs and are only copied to the server, never written back.
        /// </summary>
        [DispId(51), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Logon([In, MarshalAs(UnmanagedType.BStr)] string User, [In, MarshalAs(UnmanagedType.BStr)] string Pass, [In, MarshalAs(UnmanagedType.BStr)] string CMS, [In, MarshalAs(UnmanagedType.BStr)] string mode, bool ThreeTier = false, bool Offline = false);
    }

    /// <summary>
    /// CoClass lets "New Application" compile; the runtime then activates ApplicationClass.
    /// </summary>
    [ComImport]
    [Guid("4D893E91-C137-4E1E-A2E7-4D41AC74E1A3")]
    [CoClass(typeof(ApplicationClass))]
    public interface Application : IApplication, IApplicationEvents_Event
    {
    }

    /// <summary>
    /// Outgoing interface of the application: one call per document event. The sink helper
    /// implements it and hands each call to its delegate.
    /// </summary>
    [ComImport]
    [Guid("A2AD6FF4-5766-11D0-AF14-00A0C912DCDC")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IApplicationEvents
    {
        /// <summary>
        /// cancel is by reference, so a value the handler stores is read by the application after
        /// the call returns; DocumentBeforeClose and DocumentBeforeRefresh pass cancel the same
        /// way.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DocumentBeforeSave([MarshalAs(UnmanagedType.Interface)] IDocument document, ref bool cancel);
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DocumentOpen([MarshalAs(UnmanagedType.Interface)] IDocument document);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DocumentActivate([MarshalAs(UnmanagedType.Interface)] IDocument document);
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DocumentDeactivate([MarshalAs(UnmanagedType.Interface)] IDocument document);
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DocumentBeforeClose([MarshalAs(UnmanagedType.Interface)] IDocument document, ref bool cancel);
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DocumentAfterRefresh([MarshalAs(UnmanagedType.Interface)] IDocument document);
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DocumentBeforeRefresh([MarshalAs(UnmanagedType.Interface)] IDocument document, ref bool cancel);
        /// <summary>
        /// NewDocument takes only the document, with no cancel flag, like DocumentOpen,
        /// DocumentActivate and DocumentDeactivate.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void NewDocument([MarshalAs(UnmanagedType.Interface)] IDocument document);
    }

    /// <summary>
    /// The events of the application as .NET events. ComEventInterface hands each subscription to
    /// IApplicationEvents_EventProvider, which advises a sink on the connection point.
    /// </summary>
    [ComEventInterface(typeof(IApplicationEvents), typeof(IApplicationEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface IApplicationEvents_Event
    {
        /// <summary>
        /// Each event's delegate has the same parameters as the method of the same name on
        /// IApplicationEvents, ref bool cancel included, so arguments can be forwarded to handlers
        /// unchanged.
        /// </summary>
        event IApplicationEvents_DocumentBeforeSaveEventHandler DocumentBeforeSave;
        event IApplicationEvents_DocumentOpenEventHandler DocumentOpen;
        event IApplicationEvents_DocumentActivateEventHandler DocumentActivate;
        event IApplicationEvents_DocumentDeactivateEventHandler DocumentDeactivate;
        event IApplicationEvents_DocumentBeforeCloseEventHandler DocumentBeforeClose;
        event IApplicationEvents_DocumentAfterRefreshEventHandler DocumentAfterRefresh;
        event IApplicationEvents_DocumentBeforeRefreshEventHandler DocumentBeforeRefresh;
        event IApplicationEvents_NewDocumentEventHandler NewDocument;
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of what COM sees; they exist only for .NET
    /// subscribers.
    /// </summary>
    [ComVisible(false)]
    public delegate void IApplicationEvents_DocumentBeforeSaveEventHandler(IDocument document, ref bool cancel);
    [ComVisible(false)]
    public delegate void IApplicationEvents_DocumentOpenEventHandler(IDocument document);
    [ComVisible(false)]
    public delegate void IApplicationEvents_DocumentActivateEventHandler(IDocument document);
    [ComVisible(false)]
    public delegate void IApplicationEvents_DocumentDeactivateEventHandler(IDocument document);
    [ComVisible(false)]
    public delegate void IApplicationEvents_DocumentBeforeCloseEventHandler(IDocument document, ref bool cancel);
    [ComVisible(false)]
    public delegate void IApplicationEvents_DocumentAfterRefreshEventHandler(IDocument document);
    [ComVisible(false)]
    public delegate void IApplicationEvents_DocumentBeforeRefreshEventHandler(IDocument document, ref bool cancel);
    [ComVisible(false)]
    public delegate void IApplicationEvents_NewDocumentEventHandler(IDocument document);

    /// <summary>
    /// The events of IApplicationEvents_Event, each handed to its add_ and remove_ method.
    /// </summary>
    internal sealed partial class IApplicationEvents_EventProvider
    {
        /// <summary>
        /// Because these are explicit implementations, the events can only be reached through an
        /// IApplicationEvents_Event reference, not through the provider's own type.
        /// </summary>
        event IApplicationEvents_DocumentBeforeSaveEventHandler IApplicationEvents_Event.DocumentBeforeSave { add { this.add_DocumentBeforeSave(value); } remove { this.remove_DocumentBeforeSave(value); } }
        event IApplicationEvents_DocumentOpenEventHandler IApplicationEvents_Event.DocumentOpen { add { this.add_DocumentOpen(value); } remove { this.remove_DocumentOpen(value); } }
        event IApplicationEvents_DocumentActivateEventHandler IApplicationEvents_Event.DocumentActivate { add { this.add_DocumentActivate(value); } remove { this.remove_DocumentActivate(value); } }
        event IApplicationEvents_DocumentDeactivateEventHandler IApplicationEvents_Event.DocumentDeactivate { add { this.add_DocumentDeactivate(value); } remove { this.remove_DocumentDeactivate(value); } }
        event IApplicationEvents_DocumentBeforeCloseEventHandler IApplicationEvents_Event.DocumentBeforeClose { add { this.add_DocumentBeforeClose(value); } remove { this.remove_DocumentBeforeClose(value); } }
        event IApplicationEvents_DocumentAfterRefreshEventHandler IApplicationEvents_Event.DocumentAfterRefresh { add { this.add_DocumentAfterRefresh(value); } remove { this.remove_DocumentAfterRefresh(value); } }
        event IApplicationEvents_DocumentBeforeRefreshEventHandler IApplicationEvents_Event.DocumentBeforeRefresh { add { this.add_DocumentBeforeRefresh(value); } remove { this.remove_DocumentBeforeRefresh(value); } }
        event IApplicationEvents_NewDocumentEventHandler IApplicationEvents_Event.NewDocument { add { this.add_NewDocument(value); } remove { this.remove_NewDocument(value); } }

        /// <summary>
        /// The finalizer runs on the finalizer thread, so Cleanup takes the lock itself and does
        /// not rely on the caller to hold it.
        /// </summary>
        ~IApplicationEvents_EventProvider()
        {
            this.Cleanup();
        }

        /// <summary>
        /// The cleanup Dispose and the finalizer run: every sink still advised is unadvised and
        /// the connection point is released.
        /// </summary>
        private void Cleanup()
        {
            // Locking on the provider instance serialises Cleanup with any other code that locks
            // the same object.
            Monitor.Enter(this);
            try
            {
                // The null test makes Cleanup safe to repeat: the first full run clears both
                // fields, so any later call finds m_ConnectionPoint null and does nothing.
                if (this.m_ConnectionPoint != null)
                {
                    foreach (IApplicationEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                    {
                        // Each helper holds the cookie that the connection point returned when its
                        // sink was advised, and Unadvise needs that cookie to pick out which sink
                        // to drop.
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    // Releases the runtime wrapper's reference to the connection point; the two
                    // fields are cleared right after so no later call can reach the released
                    // wrapper.
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally
            {
                // Exit sits in finally, so the lock is released even if Unadvise or
                // ReleaseComObject throws; in that case both fields keep their values and a later
                // call will try again.
                Monitor.Exit(this);
            }
        }
    }
}
