/*
 * Routes a COM document's connection-point events to .NET delegates, one delegate type per
 * document event. The constructor keeps the source object's connection-point container. The first
 * add of any event looks up the connection point and creates the sink list. Each add then advises
 * one new sink helper that carries a single handler, and each remove unadvises the first sink that
 * matches. Removing the last sink releases the connection point and clears both fields, so the
 * next add starts over. Every add and remove runs under a lock on the instance.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace zenbeno
{
	internal sealed partial class IDocumentEvents_EventProvider : IDocumentEvents_Event, IDisposable
	{
		/// <summary>
		/// Looks up the connection point for the outgoing interface whose GUID is taken from
		/// IDocumentEvents. It always starts a fresh, empty sink list, so it must only run while no
		/// sinks are registered; the add methods ensure this by calling it only when
		/// m_ConnectionPoint is null.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid riid = typeof(IDocumentEvents).GUID;
			// A failing HRESULT from this call surfaces as an exception, which leaves
			// m_ConnectionPoint and the list unchanged.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public void add_BeforeSave(IDocumentEvents_BeforeSaveEventHandler handler)
		{
			// Locking on the instance serializes every add and remove, so the sink list, the
			// cookies and the connection point stay consistent with each other.
			Monitor.Enter(this);
			try
			{
				// The connection point is null before the first add and again after the last
				// removal.
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				// Each handler gets its own sink and its own advise connection. Adding two
				// handlers makes two connections, and the source calls each of them once per
				// event.
				IDocumentEvents_SinkHelper sinkHelper = new IDocumentEvents_SinkHelper();
				int cookie;
				this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
				// The cookie is stored on the sink so that removal can unadvise exactly this
				// connection.
				sinkHelper.m_dwCookie = cookie;
				// Combining with the still-null field returns the handler itself. The sink's
				// delegate therefore equals the handler, which the Equals test in removal relies
				// on.
				sinkHelper.m_BeforeSaveDelegate = (IDocumentEvents_BeforeSaveEventHandler)Delegate.Combine(sinkHelper.m_BeforeSaveDelegate, handler);
				// The sink is recorded only after Advise succeeds. If Advise throws, nothing is
				// added and the finally block still releases the lock.
				this.m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Unadvises and drops the first sink whose BeforeSave delegate equals the handler. Sinks
		/// made for other events have this field null and are skipped. A null or empty list, or no
		/// match, leaves everything unchanged.
		/// </summary>
		public void remove_BeforeSave(IDocumentEvents_BeforeSaveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					// The count is read before any removal. It serves both as the loop bound and
					// as the test for whether the matched sink was the last one.
					int count = this.m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						for (;;)
						{
							IDocumentEvents_SinkHelper sinkHelper = (IDocumentEvents_SinkHelper)this.m_aEventSinkHelpers[index];
							// Delegate equality compares method and target. A handler added twice
							// has two sinks, so each remove takes away only the first of them.
							if (sinkHelper.m_BeforeSaveDelegate != null && sinkHelper.m_BeforeSaveDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// For example, with a count of 1 the list is now empty and the
								// code breaks to the teardown below. With a count of 3 and a match
								// at index 1, it returns with two sinks still advised.
								if (count <= 1)
								{
									break;
								}
								return;
							}
							index++;
							if (index >= count)
							{
								return;
							}
						}
						// The connection point is released and both fields are nulled, so the next
						// add calls Init and looks the connection point up again.
						Marshal.ReleaseComObject(this.m_ConnectionPoint);
						this.m_ConnectionPoint = null;
						this.m_aEventSinkHelpers = null;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Follows the same pattern as add_BeforeSave, except the new sink carries only an Open
		/// delegate.
		/// </summary>
		public void add_Open(IDocumentEvents_OpenEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IDocumentEvents_SinkHelper sinkHelper = new IDocumentEvents_SinkHelper();
				int cookie;
				this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OpenDelegate = (IDocumentEvents_OpenEventHandler)Delegate.Combine(sinkHelper.m_OpenDelegate, handler);
				this.m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Matches only on the Open delegate. A sink added for another event is never removed here,
		/// even if it holds the same handler object.
		/// </summary>
		public void remove_Open(IDocumentEvents_OpenEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						for (;;)
						{
							IDocumentEvents_SinkHelper sinkHelper = (IDocumentEvents_SinkHelper)this.m_aEventSinkHelpers[index];
							if (sinkHelper.m_OpenDelegate != null && sinkHelper.m_OpenDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count <= 1)
								{
									break;
								}
								return;
							}
							index++;
							if (index >= count)
							{
								return;
							}
						}
						// Reached only when the matched sink was the sole entry.
						Marshal.ReleaseComObject(this.m_ConnectionPoint);
						this.m_ConnectionPoint = null;
						this.m_aEventSinkHelpers = null;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Registers an Activate handler on its own newly advised sink, initializing the connection
		/// point first if needed.
		/// </summary>
		public void add_Activate(IDocumentEvents_ActivateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IDocumentEvents_SinkHelper sinkHelper = new IDocumentEvents_SinkHelper();
				int cookie;
				this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_ActivateDelegate = (IDocumentEvents_ActivateEventHandler)Delegate.Combine(sinkHelper.m_ActivateDelegate, handler);
				this.m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes the first sink whose Activate delegate equals the handler, and tears down the
		/// connection once no sinks remain.
		/// </summary>
		public void remove_Activate(IDocumentEvents_ActivateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						for (;;)
						{
							IDocumentEvents_SinkHelper sinkHelper = (IDocumentEvents_SinkHelper)this.m_aEventSinkHelpers[index];
							if (sinkHelper.m_ActivateDelegate != null && sinkHelper.m_ActivateDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count <= 1)
								{
									break;
								}
								return;
							}
							index++;
							if (index >= count)
							{
								return;
							}
						}
						Marshal.ReleaseComObject(this.m_ConnectionPoint);
						this.m_ConnectionPoint = null;
						this.m_aEventSinkHelpers = null;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Registers a Deactivate handler on a new sink with its own cookie.
		/// </summary>
		public void add_Deactivate(IDocumentEvents_DeactivateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IDocumentEvents_SinkHelper sinkHelper = new IDocumentEvents_SinkHelper();
				int cookie;
				this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_DeactivateDelegate = (IDocumentEvents_DeactivateEventHandler)Delegate.Combine(sinkHelper.m_DeactivateDelegate, handler);
				this.m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Matches on the Deactivate delegate alone, leaving sinks for every other event in place.
		/// </summary>
		public void remove_Deactivate(IDocumentEvents_DeactivateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						for (;;)
						{
							IDocumentEvents_SinkHelper sinkHelper = (IDocumentEvents_SinkHelper)this.m_aEventSinkHelpers[index];
							if (sinkHelper.m_DeactivateDelegate != null && sinkHelper.m_DeactivateDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count <= 1)
								{
									break;
								}
								return;
							}
							index++;
							if (index >= count)
							{
								return;
							}
						}
						Marshal.ReleaseComObject(this.m_ConnectionPoint);
						this.m_ConnectionPoint = null;
						this.m_aEventSinkHelpers = null;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Registers a BeforeClose handler on a new sink.
		/// </summary>
		public void add_BeforeClose(IDocumentEvents_BeforeCloseEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IDocumentEvents_SinkHelper sinkHelper = new IDocumentEvents_SinkHelper();
				int cookie;
				this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_BeforeCloseDelegate = (IDocumentEvents_BeforeCloseEventHandler)Delegate.Combine(sinkHelper.m_BeforeCloseDelegate, handler);
				this.m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one BeforeClose registration; without a match it returns after scanning all
		/// captured entries.
		/// </summary>
		public void remove_BeforeClose(IDocumentEvents_BeforeCloseEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						for (;;)
						{
							IDocumentEvents_SinkHelper sinkHelper = (IDocumentEvents_SinkHelper)this.m_aEventSinkHelpers[index];
							if (sinkHelper.m_BeforeCloseDelegate != null && sinkHelper.m_BeforeCloseDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count <= 1)
								{
									break;
								}
								return;
							}
							index++;
							if (index >= count)
							{
								return;
							}
						}
						Marshal.ReleaseComObject(this.m_ConnectionPoint);
						this.m_ConnectionPoint = null;
						this.m_aEventSinkHelpers = null;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Registers an AfterRefresh handler on a new sink.
		/// </summary>
		public void add_AfterRefresh(IDocumentEvents_AfterRefreshEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IDocumentEvents_SinkHelper sinkHelper = new IDocumentEvents_SinkHelper();
				int cookie;
				this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_AfterRefreshDelegate = (IDocumentEvents_AfterRefreshEventHandler)Delegate.Combine(sinkHelper.m_AfterRefreshDelegate, handler);
				this.m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one AfterRefresh registration, releasing the connection point when it was the
		/// last sink of any event.
		/// </summary>
		public void remove_AfterRefresh(IDocumentEvents_AfterRefreshEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						for (;;)
						{
							IDocumentEvents_SinkHelper sinkHelper = (IDocumentEvents_SinkHelper)this.m_aEventSinkHelpers[index];
							if (sinkHelper.m_AfterRefreshDelegate != null && sinkHelper.m_AfterRefreshDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count <= 1)
								{
									break;
								}
								return;
							}
							index++;
							if (index >= count)
							{
								return;
							}
						}
						Marshal.ReleaseComObject(this.m_ConnectionPoint);
						this.m_ConnectionPoint = null;
						this.m_aEventSinkHelpers = null;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Registers a BeforeRefresh handler on a new sink.
		/// </summary>
		public void add_BeforeRefresh(IDocumentEvents_BeforeRefreshEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IDocumentEvents_SinkHelper sinkHelper = new IDocumentEvents_SinkHelper();
				int cookie;
				this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_BeforeRefreshDelegate = (IDocumentEvents_BeforeRefreshEventHandler)Delegate.Combine(sinkHelper.m_BeforeRefreshDelegate, handler);
				this.m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one BeforeRefresh registration by delegate equality, tearing down the connection
		/// on the last one.
		/// </summary>
		public void remove_BeforeRefresh(IDocumentEvents_BeforeRefreshEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						for (;;)
						{
							IDocumentEvents_SinkHelper sinkHelper = (IDocumentEvents_SinkHelper)this.m_aEventSinkHelpers[index];
							if (sinkHelper.m_BeforeRefreshDelegate != null && sinkHelper.m_BeforeRefreshDelegate.Equals(handler))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count <= 1)
								{
									break;
								}
								return;
							}
							index++;
							if (index >= count)
							{
								return;
							}
						}
						Marshal.ReleaseComObject(this.m_ConnectionPoint);
						this.m_ConnectionPoint = null;
						this.m_aEventSinkHelpers = null;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// On a COM object the cast performs a QueryInterface and throws InvalidCastException if
		/// the object has no connection-point container. The connection point itself is not looked
		/// up until the first add.
		/// </summary>
		public IDocumentEvents_EventProvider(object RCWFromType)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)RCWFromType;
		}

		/// <summary>
		/// Calls Cleanup and then suppresses finalization so the finalizer does not run for this
		/// instance.
		/// </summary>
		public void Dispose()
		{
			this.Cleanup();
			GC.SuppressFinalize(this);
		}

		/// <summary>
		/// Set once by the constructor and used by Init on each fresh start.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Holds the advised sink helpers in the order they were added. It is null before the first
		/// add and after the last removal.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Null while no sinks are advised; a null value is the signal for add methods to call
		/// Init.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;
	}
}
