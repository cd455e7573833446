/*
 * Bridges .NET event subscription to a COM connection point: each add_ method subscribes one
 * delegate for one application event, and each remove_ method unsubscribes it. The constructor
 * keeps the container object it is given, and the first add runs Init, which asks that container
 * for the connection point matching a fixed interface ID and starts an empty list of sink helpers.
 * Every add creates a new sink helper, advises it on that connection point, records the returned
 * cookie and the delegate on it, and appends it to the list. Every remove finds the first helper
 * holding an equal delegate, drops it from the list, unadvises its cookie, and releases the
 * connection point once the list is empty. The add and remove methods hold the monitor on the
 * provider instance while they touch the shared fields, and Dispose routes to Finalize, which
 * hands those fields to EventProviderFinalizer.UnadviseAll.
 */
#pragma warning disable CS1591
#pragma warning disable CS0108
namespace SolidEdgeFramework
{
    using System;

    internal sealed partial class ISEApplicationEvents_EventProvider :
        ISEApplicationEvents_Event,
        IDisposable
    {
        /// <summary>
        /// Source of connection points, set once by the constructor from the object it is given.
        /// Init queries it each time the connection point has to be found again, for example after
        /// the last subscriber has been removed.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer
            m_ConnectionPointContainer;
        /// <summary>
        /// Sink helpers that are currently advised, in subscription order across all events. It is
        /// null before the first add and again after the last remove, so the remove methods check
        /// it before scanning. Each entry carries the cookie needed to unadvise it.
        /// </summary>
        System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Connection point obtained by Init. Null means no subscription is live, and every add
        /// method treats that null as the signal to run Init before advising.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs only from an add method, while the monitor is held and the connection point is
        /// null. Both field assignments come after FindConnectionPoint, so if that call throws,
        /// neither field changes. The exception then passes through the caller's finally, and the
        /// next add tries again.
        /// </summary>
        private void Init()
        {
            // Find the connection point.
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            // Interface ID of the outgoing event interface requested from the container. Advise on
            // the resulting connection point asks each sink for this same interface, so it has to
            // match what the sink helper implements.
            Guid g = new Guid(
                0x90223887, 0x09cd, 0x11d1, 0xba, 0x07, 0x08, 0x00, 0x36, 0x23, 0x06, 0x02);
            // With the ComTypes signature, a failing HRESULT, such as the container having no
            // connection point for this ID, arrives as a thrown exception rather than a return
            // code.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            // Every Init starts a new list. When Init runs again after a last remove, the old list
            // reference has already been set to null, so no helpers from an earlier connection
            // point are carried over.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Subscribes one delegate by giving it its own sink helper and its own Advise call, so N
        /// subscriptions to any mix of events mean N helpers and N cookies on one connection point.
        /// Adding the same delegate twice advises two helpers, and each needs its own remove.
        /// </summary>
        public void add_AfterActiveDocumentChange(
            ISEApplicationEvents_AfterActiveDocumentChangeEventHandler
                AfterActiveDocumentChangeDelegate)
        {
            // Locking on the instance serializes every add and remove on this provider, so the
            // null check, Init and the list update happen as one step. Any outside code that locks
            // the same object also contends for this monitor.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Lazy initialization: the connection point is found only on the first
                    // subscription, or on the first one after the list was emptied and the
                    // connection point released.
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                // Advise registers the helper as a sink and returns a cookie identifying this
                // registration. That cookie is the only handle Unadvise accepts later, so it is
                // kept on the helper. If Advise throws, the helper is never added to the list, and
                // the finally still releases the monitor.
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                // The delegate is attached after Advise returns. This field is what the matching
                // remove method compares against to find the helper again.
                EventSink_Helper.m_AfterActiveDocumentChangeDelegate =
                    AfterActiveDocumentChangeDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                // Runs even when Init or Advise throws, so a failed subscription never leaves the
                // monitor held.
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes by scanning the helper list from the front for the first helper whose
        /// AfterActiveDocumentChange delegate equals the one given. Delegate equality compares
        /// target object and method, so a new delegate built from the same method and instance
        /// still matches. If nothing matches, or nothing was ever added, the call does nothing.
        /// </summary>
        public void remove_AfterActiveDocumentChange(
            ISEApplicationEvents_AfterActiveDocumentChangeEventHandler
                AfterActiveDocumentChangeDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // The list is null before the first add and after the last remove, which makes a
                // remove with no live subscription a no-op.
                if (m_aEventSinkHelpers != null)
                {
                    // Count is read once before the loop. It serves as the loop bound and, later,
                    // as the test for whether this removal empties the list.
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        // The null check skips helpers whose field for this event was never set,
                        // such as those made by the other add methods, so only helpers subscribed
                        // to this event are compared.
                        if ((EventSink_Helper.m_AfterActiveDocumentChangeDelegate != null) &&
                            (EventSink_Helper.m_AfterActiveDocumentChangeDelegate.
                            Equals(AfterActiveDocumentChangeDelegate)))
                        {
                            // The helper leaves the list before Unadvise runs. If Unadvise throws,
                            // the helper is already gone from the list and the connection point is
                            // kept.
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            // eventSinkCount is the count from before RemoveAt, so 1 here means
                            // the list is now empty. With two subscribers, the first remove sees 2
                            // and keeps the connection point; the second sees 1 and releases it.
                            if (eventSinkCount == 1)
                            {
                                // Releasing the runtime wrapper and nulling both fields returns
                                // the provider to its starting state, so the next add runs Init
                                // and asks the container for the connection point again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            // Stops after the first match, so a delegate added twice needs two
                            // removes. Stopping also keeps the loop from reading past the end,
                            // because its bound is the count from before RemoveAt.
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same sequence as the other add methods but stores the delegate in the
        /// AfterCommandRun field of a newly advised helper. The helper is appended last, so its
        /// place in the list follows subscription order across all events.
        /// </summary>
        public void add_AfterCommandRun(
            ISEApplicationEvents_AfterCommandRunEventHandler AfterCommandRunDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                // Each helper gets a separate cookie, even when the same delegate is subscribed
                // again.
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_AfterCommandRunDelegate =
                    AfterCommandRunDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Finds and unadvises the first helper whose AfterCommandRun delegate equals the argument.
        /// Helpers for other events share the list but fail the null-and-Equals test, so they are
        /// passed over without being touched.
        /// </summary>
        public void remove_AfterCommandRun(
            ISEApplicationEvents_AfterCommandRunEventHandler AfterCommandRunDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_AfterCommandRunDelegate != null) &&
                            (EventSink_Helper.m_AfterCommandRunDelegate.
                            Equals(AfterCommandRunDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            // Releases the connection point only when this helper was the last one
                            // for any event, not just the last AfterCommandRun subscriber.
                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes through the AfterDocumentOpen field. If this is the first live subscription,
        /// Init runs first inside the monitor, so two threads subscribing at once still share one
        /// connection point and one list.
        /// </summary>
        public void add_AfterDocumentOpen(
            ISEApplicationEvents_AfterDocumentOpenEventHandler
                AfterDocumentOpenDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_AfterDocumentOpenDelegate =
                    AfterDocumentOpenDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Reverses add_AfterDocumentOpen for one delegate. The match uses Equals on the stored
        /// delegate, so it finds the helper even when the caller passes a different delegate
        /// instance wrapping the same method and target.
        /// </summary>
        public void remove_AfterDocumentOpen(
            ISEApplicationEvents_AfterDocumentOpenEventHandler
                AfterDocumentOpenDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_AfterDocumentOpenDelegate != null) &&
                            (EventSink_Helper.m_AfterDocumentOpenDelegate.
                            Equals(AfterDocumentOpenDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            // The cookie saved when this helper was advised identifies exactly
                            // this registration to the connection point.
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Advises a helper for AfterDocumentPrint. The cookie is written to the helper before the
        /// helper is added to the list, so every helper a remove method can find already carries
        /// its cookie.
        /// </summary>
        public void add_AfterDocumentPrint(
            ISEApplicationEvents_AfterDocumentPrintEventHandler
                AfterDocumentPrintDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_AfterDocumentPrintDelegate =
                    AfterDocumentPrintDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Scans for the AfterDocumentPrint helper to unadvise. Other subscriptions keep their
        /// helpers and cookies, and the connection point stays alive while any helper remains in
        /// the list.
        /// </summary>
        public void remove_AfterDocumentPrint(
            ISEApplicationEvents_AfterDocumentPrintEventHandler
                AfterDocumentPrintDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_AfterDocumentPrintDelegate != null) &&
                            (EventSink_Helper.m_AfterDocumentPrintDelegate.
                            Equals(AfterDocumentPrintDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds an AfterDocumentSave subscriber under the instance monitor. Appending is the last
        /// step, so an exception from Init or Advise leaves the list as it was.
        /// </summary>
        public void add_AfterDocumentSave(
            ISEApplicationEvents_AfterDocumentSaveEventHandler
                AfterDocumentSaveDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_AfterDocumentSaveDelegate =
                    AfterDocumentSaveDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Undoes one add_AfterDocumentSave. Example: the list holds helpers A, B and C, and B
        /// holds the given delegate. The scan reaches index 1, removes B so that A and C remain,
        /// unadvises B's cookie, sees a starting count of 3 and keeps the connection point.
        /// </summary>
        public void remove_AfterDocumentSave(
            ISEApplicationEvents_AfterDocumentSaveEventHandler
                AfterDocumentSaveDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_AfterDocumentSaveDelegate != null) &&
                            (EventSink_Helper.m_AfterDocumentSaveDelegate.
                            Equals(AfterDocumentSaveDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Registers an AfterEnvironmentActivate handler with its own helper and cookie. Helpers
        /// share nothing with each other except the connection point they are advised on.
        /// </summary>
        public void add_AfterEnvironmentActivate(
            ISEApplicationEvents_AfterEnvironmentActivateEventHandler
                AfterEnvironmentActivateDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_AfterEnvironmentActivateDelegate =
                    AfterEnvironmentActivateDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on the AfterEnvironmentActivate field only. A handler subscribed through a
        /// different add method is never removed here, because its helper stores it in another
        /// field.
        /// </summary>
        public void remove_AfterEnvironmentActivate(
            ISEApplicationEvents_AfterEnvironmentActivateEventHandler
                AfterEnvironmentActivateDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_AfterEnvironmentActivateDelegate != null) &&
                            (EventSink_Helper.m_AfterEnvironmentActivateDelegate.
                            Equals(AfterEnvironmentActivateDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Holds the monitor from the null check through the append, so a concurrent remove on this
        /// provider cannot release the connection point between Init and Advise.
        /// </summary>
        public void add_AfterNewDocumentOpen(
            ISEApplicationEvents_AfterNewDocumentOpenEventHandler
                AfterNewDocumentOpenDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_AfterNewDocumentOpenDelegate =
                    AfterNewDocumentOpenDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first AfterNewDocumentOpen helper with an equal delegate. When that helper
        /// was the only one left, it also releases the connection point and clears the list, so a
        /// later add starts over through Init.
        /// </summary>
        public void remove_AfterNewDocumentOpen(
            ISEApplicationEvents_AfterNewDocumentOpenEventHandler
                AfterNewDocumentOpenDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_AfterNewDocumentOpenDelegate != null) &&
                            (EventSink_Helper.m_AfterNewDocumentOpenDelegate.
                            Equals(AfterNewDocumentOpenDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes an AfterNewWindow handler. Every helper in the list was advised without
        /// error, because a helper is appended only after Advise returns.
        /// </summary>
        public void add_AfterNewWindow(
            ISEApplicationEvents_AfterNewWindowEventHandler
                AfterNewWindowDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_AfterNewWindowDelegate =
                    AfterNewWindowDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one AfterNewWindow handler. Calling it again with the same delegate after
        /// its only helper is gone finds no match and returns without effect.
        /// </summary>
        public void remove_AfterNewWindow(
            ISEApplicationEvents_AfterNewWindowEventHandler
                AfterNewWindowDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_AfterNewWindowDelegate != null) &&
                            (EventSink_Helper.m_AfterNewWindowDelegate.
                            Equals(AfterNewWindowDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds an AfterWindowActivate subscription. The delegate is stored on the helper, and the
        /// list entry keeps that helper reachable from the provider until it is removed or the list
        /// is cleared.
        /// </summary>
        public void add_AfterWindowActivate(
            ISEApplicationEvents_AfterWindowActivateEventHandler
                AfterWindowActivateDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_AfterWindowActivateDelegate =
                    AfterWindowActivateDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Finds the AfterWindowActivate helper by delegate equality, drops it from the list, then
        /// hands its cookie back to the connection point with Unadvise.
        /// </summary>
        public void remove_AfterWindowActivate(
            ISEApplicationEvents_AfterWindowActivateEventHandler
                AfterWindowActivateDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_AfterWindowActivateDelegate != null) &&
                            (EventSink_Helper.m_AfterWindowActivateDelegate.
                            Equals(AfterWindowActivateDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a BeforeCommandRun handler through a new helper. Subscribing one handler
        /// object to several events produces one helper per event, each with its own cookie.
        /// </summary>
        public void add_BeforeCommandRun(
            ISEApplicationEvents_BeforeCommandRunEventHandler
                BeforeCommandRunDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_BeforeCommandRunDelegate =
                    BeforeCommandRunDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes only the first matching BeforeCommandRun helper, scanning in subscription order,
        /// so when there are duplicates the earliest subscription is removed first.
        /// </summary>
        public void remove_BeforeCommandRun(
            ISEApplicationEvents_BeforeCommandRunEventHandler
                BeforeCommandRunDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_BeforeCommandRunDelegate != null) &&
                            (EventSink_Helper.m_BeforeCommandRunDelegate.
                            Equals(BeforeCommandRunDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                // When this was the final helper, the wrapper is released before
                                // the fields are cleared, while m_ConnectionPoint still refers to
                                // it.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds a BeforeDocumentClose subscriber. Like every add method, it assumes that a non-null
        /// connection point implies a non-null list, which holds because Init sets both and the
        /// last remove clears both.
        /// </summary>
        public void add_BeforeDocumentClose(
            ISEApplicationEvents_BeforeDocumentCloseEventHandler
                BeforeDocumentCloseDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_BeforeDocumentCloseDelegate =
                    BeforeDocumentCloseDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one BeforeDocumentClose handler. The index passed to RemoveAt is the
        /// position where the match was found, so the entries after it shift down by one and keep
        /// their relative order.
        /// </summary>
        public void remove_BeforeDocumentClose(
            ISEApplicationEvents_BeforeDocumentCloseEventHandler
                BeforeDocumentCloseDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_BeforeDocumentCloseDelegate != null) &&
                            (EventSink_Helper.m_BeforeDocumentCloseDelegate.
                            Equals(BeforeDocumentCloseDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a BeforeDocumentPrint handler. Its helper's cookie and delegate are set while
        /// the monitor is held, so no remove on this provider can see the helper half-filled in the
        /// list.
        /// </summary>
        public void add_BeforeDocumentPrint(
            ISEApplicationEvents_BeforeDocumentPrintEventHandler
                BeforeDocumentPrintDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_BeforeDocumentPrintDelegate =
                    BeforeDocumentPrintDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the BeforeDocumentPrint helper with an equal delegate. When the helper is found,
        /// Unadvise is called with its cookie whether or not other helpers for the same event
        /// remain.
        /// </summary>
        public void remove_BeforeDocumentPrint(
            ISEApplicationEvents_BeforeDocumentPrintEventHandler
                BeforeDocumentPrintDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_BeforeDocumentPrintDelegate != null) &&
                            (EventSink_Helper.m_BeforeDocumentPrintDelegate.
                            Equals(BeforeDocumentPrintDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Registers a BeforeEnvironmentDeactivate handler on the shared connection point, creating
        /// that connection point first when no subscription is live.
        /// </summary>
        public void add_BeforeEnvironmentDeactivate(
            ISEApplicationEvents_BeforeEnvironmentDeactivateEventHandler
                BeforeEnvironmentDeactivateDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_BeforeEnvironmentDeactivateDelegate =
                    BeforeEnvironmentDeactivateDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one BeforeEnvironmentDeactivate handler. Example: if it is the sole helper,
        /// the count read is 1, so after Unadvise the wrapper is released and both fields go back
        /// to null.
        /// </summary>
        public void remove_BeforeEnvironmentDeactivate(
            ISEApplicationEvents_BeforeEnvironmentDeactivateEventHandler
                BeforeEnvironmentDeactivateDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_BeforeEnvironmentDeactivateDelegate != null) &&
                            (EventSink_Helper.m_BeforeEnvironmentDeactivateDelegate.
                            Equals(BeforeEnvironmentDeactivateDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds a BeforeWindowDeactivate subscription with a fresh helper and cookie. The
        /// subscription stays advised until the matching remove or the finalizer cleanup runs.
        /// </summary>
        public void add_BeforeWindowDeactivate(
            ISEApplicationEvents_BeforeWindowDeactivateEventHandler
                BeforeWindowDeactivateDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_BeforeWindowDeactivateDelegate =
                    BeforeWindowDeactivateDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Finds the first helper whose BeforeWindowDeactivate delegate equals the argument and
        /// unadvises it. A null list, an empty match or a helper set for another event all leave
        /// the state unchanged.
        /// </summary>
        public void remove_BeforeWindowDeactivate(
            ISEApplicationEvents_BeforeWindowDeactivateEventHandler
                BeforeWindowDeactivateDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_BeforeWindowDeactivateDelegate != null) &&
                            (EventSink_Helper.m_BeforeWindowDeactivateDelegate.
                            Equals(BeforeWindowDeactivateDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a BeforeQuit handler through its own helper, creating the connection point
        /// and list first if no subscription is live.
        /// </summary>
        public void add_BeforeQuit(
            ISEApplicationEvents_BeforeQuitEventHandler
                BeforeQuitDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_BeforeQuitDelegate =
                    BeforeQuitDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first BeforeQuit helper holding an equal delegate. The connection point is
        /// released only when the starting count shows this helper was the last one in the list.
        /// </summary>
        public void remove_BeforeQuit(
            ISEApplicationEvents_BeforeQuitEventHandler
                BeforeQuitDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_BeforeQuitDelegate != null) &&
                            (EventSink_Helper.m_BeforeQuitDelegate.
                            Equals(BeforeQuitDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds a BeforeDocumentSave subscriber. This is the last of the add methods, and it
        /// follows the same Init, Advise, record and append order as the others.
        /// </summary>
        public void add_BeforeDocumentSave(
            ISEApplicationEvents_BeforeDocumentSaveEventHandler
                BeforeDocumentSaveDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                ISEApplicationEvents_SinkHelper EventSink_Helper = new ISEApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EventSink_Helper, out cookie);
                EventSink_Helper.m_dwCookie = cookie;
                EventSink_Helper.m_BeforeDocumentSaveDelegate =
                    BeforeDocumentSaveDelegate;
                m_aEventSinkHelpers.Add(EventSink_Helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one BeforeDocumentSave handler with the same scan, remove, Unadvise and
        /// last-helper release steps as the other remove methods.
        /// </summary>
        public void remove_BeforeDocumentSave(
            ISEApplicationEvents_BeforeDocumentSaveEventHandler
                BeforeDocumentSaveDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int eventSinkCount = m_aEventSinkHelpers.Count;

                    for (int index1 = 0; index1 < eventSinkCount; index1++)
                    {
                        ISEApplicationEvents_SinkHelper EventSink_Helper =
                            (ISEApplicationEvents_SinkHelper)m_aEventSinkHelpers[index1];

                        if ((EventSink_Helper.m_BeforeDocumentSaveDelegate != null) &&
                            (EventSink_Helper.m_BeforeDocumentSaveDelegate.
                            Equals(BeforeDocumentSaveDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index1);
                            m_ConnectionPoint.Unadvise(EventSink_Helper.m_dwCookie);

                            if (eventSinkCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(
                                    m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Keeps only the container, so the connection point is not looked up until the first add.
        /// For a COM object the cast queries it for IConnectionPointContainer, and an object
        /// without that interface causes an InvalidCastException here rather than at subscription
        /// time.
        /// </summary>
        public ISEApplicationEvents_EventProvider(object pContainer)
        {
            m_ConnectionPointContainer =
                (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pContainer;
        }

        /// <summary>
        /// Calls Finalize directly, then GC.SuppressFinalize so the runtime skips any finalizer
        /// registered for this object.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Passes the provider and both shared fields by reference to
        /// EventProviderFinalizer.UnadviseAll, which lets that helper read and reset
        /// m_ConnectionPoint and m_aEventSinkHelpers.
        /// </summary>
        public void Finalize()
        {
            // Entries come out of the untyped ArrayList as object, so the lambda casts each one
            // back to ISEApplicationEvents_SinkHelper to reach its m_dwCookie.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEApplicationEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }
}
#pragma warning restore CS0108
#pragma warning restore CS1591
