/*
 * Bridges COM connection-point events to .NET delegates: three event providers and four sink
 * classes whose interface methods the COM source calls. Each provider wraps a connection-point
 * container and looks up its connection point only when the first handler is added. For every
 * added handler it creates a fresh sink helper, advises it on the connection point, and keeps the
 * helper, with its cookie, in a list shared by all event kinds of that provider. When the source
 * raises an event, it calls the method on each advised helper, which forwards to its one stored
 * delegate if set. Removing the last handler releases the connection point, so the next add looks
 * it up again.
 */
namespace SolidEdgeFramework
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    internal sealed partial class ISEAddInEdgeBarEvents_EventProvider : ISEAddInEdgeBarEvents_Event, IDisposable
    {

        // Methods
        public void Dispose()
        {
            // Runs the same teardown as Finalize directly, then asks the runtime not to finalize
            // this object, so the teardown is not repeated after disposal.
            this.Finalize();
            GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            // Passes the connection point and helper list by reference, so the shared routine can
            // update both fields of this object, plus a selector that reads each helper's advise
            // cookie. The cast in the selector holds because only the add methods below put
            // entries in the list, and each entry is this interface's sink helper.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEAddInEdgeBarEvents_SinkHelper)sinkHelper).m_dwCookie);
        }

        /// <summary>
        /// Called under the lock from an add method whenever no connection point is held: on the
        /// very first add, or on the first add after the last handler was removed. It replaces any
        /// earlier helper list with an empty one.
        /// </summary>
        private void Init()
        {
            IConnectionPoint point = null;
            // The Guid(byte[]) constructor requires exactly 16 bytes; the resulting id selects
            // which connection point the container returns.
            Guid guid = new Guid(new byte[] { 0x79, 0xdb, 0x74, 0x65, 0x47, 220, 0x1b, 0x4a, 0x8f, 0x54, 50, 0xb3, 50, 3, 0x7d, 0x7f });
            // If the container has no connection point for this id, the COM error surfaces as an
            // exception, which leaves the add method before any helper is created or advised.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        // Events
        public void add_AddPage(ISEAddInEdgeBarEvents_AddPageEventHandler handler)
        {
            // Locks on the provider itself, so adds and removes of every event kind in this class
            // run one at a time against the shared connection point and list.
            Monitor.Enter(this);
            try
            {
                // A null connection point means no handler is subscribed yet or all were removed;
                // Init restores both the connection point and a fresh list.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                // Each handler gets its own helper, so there is one COM subscription per add, even
                // when the same delegate is added twice.
                ISEAddInEdgeBarEvents_SinkHelper helper = new ISEAddInEdgeBarEvents_SinkHelper();
                int pdwCookie = 0;
                // Advise hands the helper to the COM source and returns the cookie for this
                // subscription. If Advise throws, nothing has been added to the list yet.
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                // The cookie is kept on the helper because Unadvise needs it when this handler is
                // removed.
                helper.m_dwCookie = pdwCookie;
                // Only this delegate slot is set, so calls the source makes to the helper's other
                // methods do nothing.
                helper.m_AddPageDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                // Exiting in finally keeps an exception from Init or Advise from leaving the
                // provider locked.
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Searches the shared list for the first helper whose AddPage delegate equals the handler
        /// and unsubscribes it. Helpers added for other events have a null AddPage slot and are
        /// skipped. A handler that was never added, or a call after everything was released,
        /// changes nothing; a delegate added twice needs two removes.
        /// </summary>
        public void remove_AddPage(ISEAddInEdgeBarEvents_AddPageEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // The list is null before the first add and again after the last remove, so there
                // is nothing to search.
                if (this.m_aEventSinkHelpers != null)
                {
                    // The count is read once; this works only because the loop stops right after
                    // removing an entry.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ISEAddInEdgeBarEvents_SinkHelper helper = (ISEAddInEdgeBarEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // Delegate equality compares target and method, so a delegate created
                        // again from the same method on the same object still matches.
                        if ((helper.m_AddPageDelegate != null) && helper.m_AddPageDelegate.Equals(handler))
                        {
                            // The helper leaves the list before Unadvise runs, so it is gone from
                            // the list even if Unadvise throws.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is the size before RemoveAt, so 1 means the list is now empty.
                            // Example: one AddPage handler added gives count 1; removing it
                            // releases the connection point and clears both fields, and a later
                            // add calls Init again.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Stopping here keeps the loop from indexing past the shortened list
                            // with the stale count, and limits each call to one helper.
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
        /// Same subscription steps as add_AddPage, but the handler goes into the IsPageDisplayable
        /// slot; an AddPage handler and an IsPageDisplayable handler therefore need two separate
        /// advises and two list entries.
        /// </summary>
        public void add_IsPageDisplayable(ISEAddInEdgeBarEvents_IsPageDisplayableEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISEAddInEdgeBarEvents_SinkHelper helper = new ISEAddInEdgeBarEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_IsPageDisplayableDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches only on the IsPageDisplayable slot; the release below depends on the total list
        /// size, not on how many handlers of this one kind remain.
        /// </summary>
        public void remove_IsPageDisplayable(ISEAddInEdgeBarEvents_IsPageDisplayableEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ISEAddInEdgeBarEvents_SinkHelper helper = (ISEAddInEdgeBarEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_IsPageDisplayableDelegate != null) && helper.m_IsPageDisplayableDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: an AddPage and a RemovePage handler give count 2; removing
                            // the AddPage one keeps the connection point, and removing the
                            // RemovePage one next sees count 1 and releases it.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Subscribes a RemovePage handler through its own helper and cookie, creating the
        /// connection point first if none is held.
        /// </summary>
        public void add_RemovePage(ISEAddInEdgeBarEvents_RemovePageEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISEAddInEdgeBarEvents_SinkHelper helper = new ISEAddInEdgeBarEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_RemovePageDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes the first helper whose RemovePage slot equals the handler; a missing
        /// handler or a null list leaves everything unchanged.
        /// </summary>
        public void remove_RemovePage(ISEAddInEdgeBarEvents_RemovePageEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ISEAddInEdgeBarEvents_SinkHelper helper = (ISEAddInEdgeBarEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_RemovePageDelegate != null) && helper.m_RemovePageDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Only stores the container; no connection point is looked up until a handler is added.
        /// The cast throws InvalidCastException when the object does not implement
        /// IConnectionPointContainer.
        /// </summary>
        public ISEAddInEdgeBarEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        // Fields
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null while no handler is subscribed; set by Init and released when the last helper is
        /// removed. The helper list above is null or non-null together with it, since both are set
        /// in Init and cleared in the same step.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Kept for the provider's whole life, so the connection point can be found again after a
        /// full release.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
    }

    /// <summary>
    /// Sink object advised on the command-event connection point; the COM source calls its
    /// interface methods, and each forwards to the matching delegate field when set. ClassInterface
    /// None exposes only the implemented event interface to COM, and FHidden marks the type hidden
    /// in type-library browsers.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class ISECommandEvents_SinkHelper : ISECommandEvents
    {

        // Methods
        public void Activate()
        {
            // With no delegate set, the call simply returns; this is the usual case on a helper
            // advised for a different event.
            if (this.m_ActivateDelegate != null)
            {
                this.m_ActivateDelegate();
            }
        }
        
        /// <summary>
        /// Public fields so the provider can assign the handler and cookie right after Advise; the
        /// provider sets one of these delegates per helper.
        /// </summary>
        public ISECommandEvents_ActivateEventHandler m_ActivateDelegate;
        public ISECommandEvents_DeactivateEventHandler m_DeactivateDelegate;
        public ISECommandEvents_IdleEventHandler m_IdleDelegate;
        public ISECommandEvents_KeyDownEventHandler m_KeyDownDelegate;
        public ISECommandEvents_KeyPressEventHandler m_KeyPressDelegate;
        public ISECommandEvents_KeyUpEventHandler m_KeyUpDelegate;
        public ISECommandEvents_TerminateEventHandler m_TerminateDelegate;
        /// <summary>
        /// Cookie returned by Advise, zero until then; the provider passes it to Unadvise when the
        /// handler is removed.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code in this assembly creates helpers; the assignments match the
        /// fields' default values.
        /// </summary>
        internal ISECommandEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ActivateDelegate = null;
            this.m_DeactivateDelegate = null;
            this.m_TerminateDelegate = null;
            this.m_IdleDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_KeyPressDelegate = null;
            this.m_KeyUpDelegate = null;
        }

        public void Deactivate()
        {
            if (this.m_DeactivateDelegate != null)
            {
                this.m_DeactivateDelegate();
            }
        }

        /// <summary>
        /// bStop is passed on as an out argument, so the delegate must assign it and that value
        /// flows back to the COM caller; without a delegate, bStop keeps whatever the caller passed
        /// in.
        /// </summary>
        public void Idle(int lCount, ref bool bStop)
        {
            if (this.m_IdleDelegate != null)
            {
                this.m_IdleDelegate(lCount, out bStop);
            }
        }

        /// <summary>
        /// nKey goes by reference, so a delegate that changes it hands the new key code back to the
        /// source; lParam is passed by value.
        /// </summary>
        public void KeyDown(ref short nKey, short lParam)
        {
            if (this.m_KeyDownDelegate != null)
            {
                this.m_KeyDownDelegate(ref nKey, lParam);
            }
        }

        /// <summary>
        /// The delegate can replace nKey, and the changed value returns to the caller through the
        /// ref parameter.
        /// </summary>
        public void KeyPress(ref short nKey)
        {
            if (this.m_KeyPressDelegate != null)
            {
                this.m_KeyPressDelegate(ref nKey);
            }
        }

        /// <summary>
        /// Same argument handling as KeyDown: nKey can be changed by the delegate, lParam is
        /// read-only.
        /// </summary>
        public void KeyUp(ref short nKey, short lParam)
        {
            if (this.m_KeyUpDelegate != null)
            {
                this.m_KeyUpDelegate(ref nKey, lParam);
            }
        }

        /// <summary>
        /// Forwards the terminate call; like the other methods it does nothing when this helper was
        /// advised for another event.
        /// </summary>
        public void Terminate()
        {
            if (this.m_TerminateDelegate != null)
            {
                this.m_TerminateDelegate();
            }
        }
    }

    internal sealed partial class ISECommandEvents_EventProvider : ISECommandEvents_Event, IDisposable
    {

        // Methods
        public void Dispose()
        {
            // Runs the Finalize teardown immediately and then suppresses finalization for this
            // provider.
            this.Finalize();
            GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            // The selector's cast relies on the list holding only command-event sink helpers,
            // which the add methods below guarantee.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISECommandEvents_SinkHelper)sinkHelper).m_dwCookie);
        }

        /// <summary>
        /// Runs lazily under the lock from an add method, so a provider that never gets a handler
        /// never queries the container.
        /// </summary>
        private void Init()
        {
            IConnectionPoint point = null;
            // The Guid(byte[]) constructor requires exactly 16 bytes; this id selects the
            // connection point this provider subscribes to.
            Guid guid = new Guid(new byte[] { 0x47, 0x6b, 70, 0x19, 0x10, 0x2a, 0xd1, 0x11, 0xba, 0x2e, 8, 0, 0x36, 0x23, 6, 2 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        // Events
        public void add_Activate(ISECommandEvents_ActivateEventHandler handler)
        {
            // All adds and removes in this provider share one lock on the object, which guards the
            // connection point and the mixed helper list.
            Monitor.Enter(this);
            try
            {
                // Also true after the last handler was removed, since that path clears the
                // connection point; Init then gets it again.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISECommandEvents_SinkHelper helper = new ISECommandEvents_SinkHelper();
                int pdwCookie = 0;
                // If Advise throws, the helper is never added to the list and the lock is still
                // released by the finally block.
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                // Stores the handler after Advise; the source can call the helper during that
                // window and, with no delegate yet, the call does nothing.
                helper.m_ActivateDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose Activate slot equals the handler; Deactivate, Idle or key
        /// handlers in the same list are skipped because their Activate slot is null.
        /// </summary>
        public void remove_Activate(ISECommandEvents_ActivateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ISECommandEvents_SinkHelper helper = (ISECommandEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_ActivateDelegate != null) && helper.m_ActivateDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // With a single helper left before removal, the connection point is
                            // released and both fields go null, so the next add starts from Init.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Breaking is required: the loop bound is the old count, and
                            // continuing after RemoveAt would read past the end of the list.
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
        /// Subscribes a Deactivate handler with its own helper; an Activate handler on the same
        /// provider has a separate helper and cookie.
        /// </summary>
        public void add_Deactivate(ISECommandEvents_DeactivateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISECommandEvents_SinkHelper helper = new ISECommandEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_DeactivateDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one Deactivate handler; other event kinds in the shared list stay advised.
        /// </summary>
        public void remove_Deactivate(ISECommandEvents_DeactivateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ISECommandEvents_SinkHelper helper = (ISECommandEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_DeactivateDelegate != null) && helper.m_DeactivateDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Each Idle handler gets its own helper, so every Idle call from the source reaches each
        /// subscribed handler through a separate sink.
        /// </summary>
        public void add_Idle(ISECommandEvents_IdleEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISECommandEvents_SinkHelper helper = new ISECommandEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_IdleDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches only the Idle slot; a handler added twice leaves one subscription after a single
        /// remove.
        /// </summary>
        public void remove_Idle(ISECommandEvents_IdleEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ISECommandEvents_SinkHelper helper = (ISECommandEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_IdleDelegate != null) && helper.m_IdleDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Subscribes a KeyDown handler; the helper passes the key code by reference, so the
        /// handler can alter it.
        /// </summary>
        public void add_KeyDown(ISECommandEvents_KeyDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISECommandEvents_SinkHelper helper = new ISECommandEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_KeyDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes the first matching KeyDown helper; the list and connection point are
        /// dropped only when it was the last helper of any kind.
        /// </summary>
        public void remove_KeyDown(ISECommandEvents_KeyDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ISECommandEvents_SinkHelper helper = (ISECommandEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_KeyDownDelegate != null) && helper.m_KeyDownDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Subscribes a KeyPress handler through a fresh helper and cookie.
        /// </summary>
        public void add_KeyPress(ISECommandEvents_KeyPressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISECommandEvents_SinkHelper helper = new ISECommandEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_KeyPressDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one KeyPress subscription; a null list or unknown handler is a no-op.
        /// </summary>
        public void remove_KeyPress(ISECommandEvents_KeyPressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ISECommandEvents_SinkHelper helper = (ISECommandEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_KeyPressDelegate != null) && helper.m_KeyPressDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Subscribes a KeyUp handler through a fresh helper and cookie.
        /// </summary>
        public void add_KeyUp(ISECommandEvents_KeyUpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISECommandEvents_SinkHelper helper = new ISECommandEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_KeyUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one KeyUp subscription by its stored cookie.
        /// </summary>
        public void remove_KeyUp(ISECommandEvents_KeyUpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ISECommandEvents_SinkHelper helper = (ISECommandEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_KeyUpDelegate != null) && helper.m_KeyUpDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Subscribes a Terminate handler through a fresh helper and cookie.
        /// </summary>
        public void add_Terminate(ISECommandEvents_TerminateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISECommandEvents_SinkHelper helper = new ISECommandEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_TerminateDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one Terminate subscription; if it was the only helper, the connection point is
        /// released here.
        /// </summary>
        public void remove_Terminate(ISECommandEvents_TerminateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ISECommandEvents_SinkHelper helper = (ISECommandEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_TerminateDelegate != null) && helper.m_TerminateDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Stores the container only; the cast fails with InvalidCastException if the object lacks
        /// IConnectionPointContainer.
        /// </summary>
        public ISECommandEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        // Fields
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null whenever the helper list is null; the two are set in Init and cleared together on
        /// the last remove.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Kept after a full release so Init can query the container again.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
    }

    /// <summary>
    /// Sink for command-bar button events: Click, Help and UpdateUI calls from the COM source are
    /// forwarded to whichever one of the three delegates the provider set.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class DISECommandBarButtonEvents_SinkHelper : DISECommandBarButtonEvents
    {
        // Methods
        public void Click()
        {
            // A helper advised for Help or UpdateUI has no Click delegate, so Click calls on it
            // return without effect.
            if (this.m_ClickDelegate != null)
            {
                this.m_ClickDelegate();
            }
        }

        public DISECommandBarButtonEvents_ClickEventHandler m_ClickDelegate;
        public DISECommandBarButtonEvents_HelpEventHandler m_HelpDelegate;
        public DISECommandBarButtonEvents_UpdateUIEventHandler m_UpdateUIDelegate;
        /// <summary>
        /// Cookie from Advise, used by the provider to unadvise this helper.
        /// </summary>
        public int m_dwCookie;

        internal DISECommandBarButtonEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ClickDelegate = null;
            this.m_HelpDelegate = null;
            this.m_UpdateUIDelegate = null;
        }

        /// <summary>
        /// Both int arguments go to the delegate unchanged, and nothing is returned to the caller.
        /// </summary>
        public void Help(int lParam, int bParam)
        {
            if (this.m_HelpDelegate != null)
            {
                this.m_HelpDelegate(lParam, bParam);
            }
        }

        /// <summary>
        /// Forwards UpdateUI only when this helper was advised for that event.
        /// </summary>
        public void UpdateUI()
        {
            if (this.m_UpdateUIDelegate != null)
            {
                this.m_UpdateUIDelegate();
            }
        }
    }

    internal sealed partial class DISECommandBarButtonEvents_EventProvider : DISECommandBarButtonEvents_Event, IDisposable
    {

        // Methods
        public void Dispose()
        {
            // Tears down through Finalize now and keeps the runtime from finalizing this provider
            // later.
            this.Finalize();
            GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            // The selector casts each list entry to the button sink helper, matching what the add
            // methods store.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((DISECommandBarButtonEvents_SinkHelper)sinkHelper).m_dwCookie);
        }

        /// <summary>
        /// Invoked under the lock by the first add, or the first add after a full release; it
        /// starts an empty helper list.
        /// </summary>
        private void Init()
        {
            IConnectionPoint point = null;
            // The Guid(byte[]) constructor needs exactly 16 bytes; this id picks the button-event
            // connection point from the container.
            Guid guid = new Guid(new byte[] { 6, 0xa5, 0x3d, 0x1d, 0xff, 0x9b, 0xd1, 0x11, 0xba, 150, 8, 0, 0x36, 0x23, 6, 2 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        // Events
        public void add_Click(DISECommandBarButtonEvents_ClickEventHandler handler)
        {
            // Subscribes a Click handler: lazy Init, a new helper, Advise for a cookie, then store
            // handler and helper.
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DISECommandBarButtonEvents_SinkHelper helper = new DISECommandBarButtonEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_ClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Scans for the first helper whose Click slot equals the handler; Help and UpdateUI
        /// helpers in the same list are skipped.
        /// </summary>
        public void remove_Click(DISECommandBarButtonEvents_ClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        DISECommandBarButtonEvents_SinkHelper helper = (DISECommandBarButtonEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_ClickDelegate != null) && helper.m_ClickDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                // Reached when the removed helper was the last one of any kind;
                                // the next add looks up the connection point anew.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Subscribes a Help handler through its own helper and cookie.
        /// </summary>
        public void add_Help(DISECommandBarButtonEvents_HelpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DISECommandBarButtonEvents_SinkHelper helper = new DISECommandBarButtonEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_HelpDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one Help subscription; the connection point survives while other helpers remain.
        /// </summary>
        public void remove_Help(DISECommandBarButtonEvents_HelpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        DISECommandBarButtonEvents_SinkHelper helper = (DISECommandBarButtonEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_HelpDelegate != null) && helper.m_HelpDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Subscribes an UpdateUI handler through its own helper and cookie.
        /// </summary>
        public void add_UpdateUI(DISECommandBarButtonEvents_UpdateUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DISECommandBarButtonEvents_SinkHelper helper = new DISECommandBarButtonEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_UpdateUIDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first UpdateUI helper equal to the handler and unadvises it with its cookie.
        /// </summary>
        public void remove_UpdateUI(DISECommandBarButtonEvents_UpdateUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        DISECommandBarButtonEvents_SinkHelper helper = (DISECommandBarButtonEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_UpdateUIDelegate != null) && helper.m_UpdateUIDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Only stores the container; the connection point is found on the first add.
        /// </summary>
        public DISECommandBarButtonEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        // Fields
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null while nothing is subscribed; paired with the helper list's null state.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        private IConnectionPointContainer m_ConnectionPointContainer;
    }

    /// <summary>
    /// Sink for window-procedure calls from the COM source; unlike the other sinks, its method
    /// returns a value to the caller.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ISECommandWindowEvents_SinkHelper : ISECommandWindowEvents
    {
        // Methods
        public int WindowProc(object hWnd, object lParam, uint wParam, uint msg, int WindowMsg)
        {
            // The delegate's result is passed straight back as the return value.
            if (this.m_WindowProcDelegate != null)
            {
                return this.m_WindowProcDelegate(hWnd, lParam, wParam, msg, WindowMsg);
            }
            // With no delegate set, the caller receives 0.
            return 0;
        }
        
        /// <summary>
        /// Public so the code that advises this helper can set the handler directly.
        /// </summary>
        public ISECommandWindowEvents_WindowProcEventHandler m_WindowProcDelegate;
        /// <summary>
        /// Cookie from Advise, zero until then, needed to unadvise this helper.
        /// </summary>
        public int m_dwCookie;

        internal ISECommandWindowEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_WindowProcDelegate = null;
        }
    }
}
