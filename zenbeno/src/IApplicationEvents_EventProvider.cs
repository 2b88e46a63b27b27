/*
 * Connects .NET handlers to a COM source's IApplicationEvents connection point for eight events.
 * Each add method finds the connection point on first use, gives the handler its own sink helper,
 * advises that helper to get a cookie and keeps it in a shared list. Each remove method finds the
 * first helper holding an equal handler for the same event, unadvises it by cookie and drops it
 * from the list. When the last helper goes, the connection point is released and both fields are
 * reset to null, so a later add starts again with Init. Every add and remove method locks on the
 * instance while it touches this shared state.
 */
namespace zenbeno
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    internal sealed partial class IApplicationEvents_EventProvider : IApplicationEvents_Event, IDisposable
    {
        /// <summary>
        /// Source object given to the constructor; Init asks it for the connection point whenever
        /// the provider has no connection yet.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per handler added, across all eight events. It is null before the
        /// first add and is set back to null when the last helper is removed, and the remove
        /// methods then have nothing to search.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Connection point for IApplicationEvents. The add methods treat null as "not connected"
        /// and call Init; the remove methods release it and clear it together with the list.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// The cast is the only check made on the argument: an object that cannot be cast to
        /// IConnectionPointContainer makes the constructor throw. No connection is made until the
        /// first add call.
        /// </summary>
        public IApplicationEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        /// <summary>
        /// Looks up the connection point whose interface GUID matches IApplicationEvents and starts
        /// an empty helper list. It is called only from the add methods, with the lock held and the
        /// connection point null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint point = null;
            Guid guid = typeof(IApplicationEvents).GUID;
            // FindConnectionPoint in the ComTypes interface returns void, so a failing HRESULT,
            // such as a source without this connection point, becomes an exception here and leaves
            // both fields as they were.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            // A fresh list replaces any earlier one. This happens only at first use or after the
            // last remove has cleared both fields.
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Subscribes one handler with its own sink helper and its own Advise cookie. Adding the
        /// same handler twice creates two helpers and two advisory connections, and each must be
        /// removed separately.
        /// </summary>
        public void add_DocumentActivate(IApplicationEvents_DocumentActivateEventHandler handler)
        {
            // Locking on the instance keeps the null check, Init, Advise and list update of
            // concurrent add and remove calls from interleaving.
            Monitor.Enter(this);
            try
            {
                IApplicationEvents_SinkHelper helper;
                int num;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new IApplicationEvents_SinkHelper();
                num = 0;
                // Advise registers the helper as a sink and returns the cookie that
                // remove_DocumentActivate later passes to Unadvise. If Advise throws, the helper
                // never reaches the list.
                this.m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                // This method sets only this event's delegate field on the helper. Each remove
                // method picks out helpers by checking the field for its own event.
                helper.m_DocumentActivateDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_DocumentActivate, with the handler stored in the helper's
        /// DocumentAfterRefresh field.
        /// </summary>
        public void add_DocumentAfterRefresh(IApplicationEvents_DocumentAfterRefreshEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                IApplicationEvents_SinkHelper helper;
                int num;
                // A null connection point means either that no add has run yet or that the last
                // remove released it. Init reconnects in both cases.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new IApplicationEvents_SinkHelper();
                num = 0;
                this.m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_DocumentAfterRefreshDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as the other add methods. The helper carries only the DocumentBeforeClose
        /// handler.
        /// </summary>
        public void add_DocumentBeforeClose(IApplicationEvents_DocumentBeforeCloseEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                IApplicationEvents_SinkHelper helper;
                int num;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new IApplicationEvents_SinkHelper();
                num = 0;
                // Each helper is a separate sink on the connection point, so the source calls
                // every advised helper. Each helper then holds the one delegate it was given.
                this.m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_DocumentBeforeCloseDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as the other add methods, with the handler stored in the
        /// DocumentBeforeRefresh field.
        /// </summary>
        public void add_DocumentBeforeRefresh(IApplicationEvents_DocumentBeforeRefreshEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                IApplicationEvents_SinkHelper helper;
                int num;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new IApplicationEvents_SinkHelper();
                num = 0;
                this.m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_DocumentBeforeRefreshDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as the other add methods, with the handler stored in the DocumentBeforeSave
        /// field.
        /// </summary>
        public void add_DocumentBeforeSave(IApplicationEvents_DocumentBeforeSaveEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                IApplicationEvents_SinkHelper helper;
                int num;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new IApplicationEvents_SinkHelper();
                num = 0;
                this.m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_DocumentBeforeSaveDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as the other add methods, with the handler stored in the DocumentDeactivate
        /// field.
        /// </summary>
        public void add_DocumentDeactivate(IApplicationEvents_DocumentDeactivateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                IApplicationEvents_SinkHelper helper;
                int num;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new IApplicationEvents_SinkHelper();
                num = 0;
                this.m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_DocumentDeactivateDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as the other add methods, with the handler stored in the DocumentOpen field.
        /// </summary>
        public void add_DocumentOpen(IApplicationEvents_DocumentOpenEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                IApplicationEvents_SinkHelper helper;
                int num;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new IApplicationEvents_SinkHelper();
                num = 0;
                this.m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_DocumentOpenDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as the other add methods, with the handler stored in the NewDocument field.
        /// </summary>
        public void add_NewDocument(IApplicationEvents_NewDocumentEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                IApplicationEvents_SinkHelper helper;
                int num;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new IApplicationEvents_SinkHelper();
                num = 0;
                this.m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_NewDocumentDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Runs Cleanup first, then calls GC.SuppressFinalize so the garbage collector does not
        /// finalize an instance that has already been disposed.
        /// </summary>
        public void Dispose()
        {
            this.Cleanup();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Unsubscribes the first helper whose DocumentActivate delegate equals handler. Delegate
        /// equality compares target and method, so a new delegate built from the same method and
        /// object still matches. A handler that was never added does nothing, and so does any call
        /// made while the list is null.
        /// </summary>
        public void remove_DocumentActivate(IApplicationEvents_DocumentActivateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // count is read before any removal. Looping up to it is safe because the loop
                    // stops right after the single RemoveAt.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IApplicationEvents_SinkHelper helper = (IApplicationEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // Helpers created for other events do not have this field set, so only
                        // DocumentActivate subscriptions can match.
                        if ((helper.m_DocumentActivateDelegate != null) && helper.m_DocumentActivateDelegate.Equals(handler))
                        {
                            // The helper leaves the list before Unadvise runs. If Unadvise throws,
                            // the helper is already gone from the list, and finally still releases
                            // the lock.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is the size before RemoveAt, so count <= 1 means the list is
                            // now empty. For example, with two handlers added, removing one sees
                            // count 2 and keeps the connection; removing the other sees count 1
                            // and releases it.
                            if (count <= 1)
                            {
                                // Releasing the runtime callable wrapper and nulling both fields
                                // returns the provider to its starting state, so the next add
                                // calls Init again.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search-and-unadvise as remove_DocumentActivate, matching on the
        /// DocumentAfterRefresh field.
        /// </summary>
        public void remove_DocumentAfterRefresh(IApplicationEvents_DocumentAfterRefreshEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IApplicationEvents_SinkHelper helper = (IApplicationEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_DocumentAfterRefreshDelegate != null) && helper.m_DocumentAfterRefreshDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // The cookie stored by add_DocumentAfterRefresh identifies exactly
                            // this helper's advisory connection.
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search-and-unadvise as remove_DocumentActivate, matching on the DocumentBeforeClose
        /// field. Only the first equal handler is removed per call.
        /// </summary>
        public void remove_DocumentBeforeClose(IApplicationEvents_DocumentBeforeCloseEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IApplicationEvents_SinkHelper helper = (IApplicationEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_DocumentBeforeCloseDelegate != null) && helper.m_DocumentBeforeCloseDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The connection is released only when this removal empties the list,
                            // whatever event the remaining helpers belong to.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search-and-unadvise as remove_DocumentActivate, matching on the
        /// DocumentBeforeRefresh field.
        /// </summary>
        public void remove_DocumentBeforeRefresh(IApplicationEvents_DocumentBeforeRefreshEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // A null list means nothing is subscribed, so the method returns without touching
                // the connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IApplicationEvents_SinkHelper helper = (IApplicationEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_DocumentBeforeRefreshDelegate != null) && helper.m_DocumentBeforeRefreshDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search-and-unadvise as remove_DocumentActivate, matching on the DocumentBeforeSave
        /// field.
        /// </summary>
        public void remove_DocumentBeforeSave(IApplicationEvents_DocumentBeforeSaveEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IApplicationEvents_SinkHelper helper = (IApplicationEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_DocumentBeforeSaveDelegate != null) && helper.m_DocumentBeforeSaveDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search-and-unadvise as remove_DocumentActivate, matching on the DocumentDeactivate
        /// field.
        /// </summary>
        public void remove_DocumentDeactivate(IApplicationEvents_DocumentDeactivateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IApplicationEvents_SinkHelper helper = (IApplicationEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_DocumentDeactivateDelegate != null) && helper.m_DocumentDeactivateDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search-and-unadvise as remove_DocumentActivate, matching on the DocumentOpen field.
        /// </summary>
        public void remove_DocumentOpen(IApplicationEvents_DocumentOpenEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IApplicationEvents_SinkHelper helper = (IApplicationEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_DocumentOpenDelegate != null) && helper.m_DocumentOpenDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search-and-unadvise as remove_DocumentActivate, matching on the NewDocument field.
        /// Removing the last subscription of any event releases the shared connection point.
        /// </summary>
        public void remove_NewDocument(IApplicationEvents_NewDocumentEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IApplicationEvents_SinkHelper helper = (IApplicationEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_NewDocumentDelegate != null) && helper.m_NewDocumentDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // With count 1 the list held only this helper, which RemoveAt has just
                            // taken out, so the connection point and list are dropped.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
    }
}
