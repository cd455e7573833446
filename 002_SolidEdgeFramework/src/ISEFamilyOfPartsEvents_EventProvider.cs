/*
 * Connects .NET event subscriptions to a COM connection point for the family-of-parts event
 * interface. Each add_ method looks up the connection point on first use, advises a new sink
 * helper for the handler and keeps that sink in a list. Each remove_ method unadvises the matching
 * sink. The three event pairs share one connection point and one sink list, and a lock on the
 * provider itself guards both. Removing the last sink releases the connection point and clears
 * both fields, so a later add_ starts over through Init.
 */
using System;
using System.Runtime.InteropServices.ComTypes;

namespace SolidEdgeFramework
{
    internal sealed partial class ISEFamilyOfPartsEvents_EventProvider : ISEFamilyOfPartsEvents_Event, IDisposable
    {
        /// <summary>
        /// Sets up the shared state on demand. Only the add_ methods call it, under the lock, and
        /// only when no connection point is held. It always starts the sink list empty.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tempConnectionPoint = null;
            // Identifies the event interface to look up on the container. The sinks advised on the
            // returned point are ISEFamilyOfPartsEvents_SinkHelper objects.
            var tempInterfaceIID = new Guid(0xa054f88b, 0x9c75, 0x11d3, 0xa3, 0xf0, 0x0, 0x4, 0xac, 0x96, 0x9a, 0x5d);
            
            m_ConnectionPointContainer.FindConnectionPoint(ref tempInterfaceIID, out tempConnectionPoint);

            m_ConnectionPoint = tempConnectionPoint;
            // The list is created together with the connection point, so the add_ methods can
            // append to it without a null check.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each call gets its own sink and its own Advise connection. Two handlers, or the same
        /// handler added twice, become two separate connections with separate cookies.
        /// </summary>
        public void add_AfterMemberDocumentCreated(ISEFamilyOfPartsEvents_AfterMemberDocumentCreatedEventHandler handler)
        {
            // Locking on the provider instance serializes every add_ and remove_ call on it, so
            // the lazy Init and the list updates cannot interleave.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                var tempSinkHelper = new ISEFamilyOfPartsEvents_SinkHelper();
                // Advise runs before the handler is stored. An event raised in between reaches a
                // sink whose delegate is still null, and the sink helper's null check ignores it.
                // If Advise throws, the sink never enters the list and the finally block still
                // releases the lock.
                m_ConnectionPoint.Advise(tempSinkHelper, out int tempCookie);
                
                // The cookie is what remove_ later passes to Unadvise, so it is stored on the sink
                // it belongs to.
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_AfterMemberDocumentCreatedDelegate = handler;
                
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Searches the list for the first sink whose delegate for this event equals the handler.
        /// Sinks made for the other two events hold null here and are skipped. One call removes at
        /// most one match, so a handler added twice needs two removals. An unknown handler, or a
        /// provider with no list, leaves everything unchanged.
        /// </summary>
        public void remove_AfterMemberDocumentCreated(ISEFamilyOfPartsEvents_AfterMemberDocumentCreatedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Count is read before any removal, so it still includes the sink about to be
                    // dropped.
                    int tempCount = m_aEventSinkHelpers.Count;

                    for (int tempIndex = 0; tempIndex < tempCount; ++tempIndex)
                    {
                        var tempSinkHelper = (ISEFamilyOfPartsEvents_SinkHelper) m_aEventSinkHelpers[tempIndex];

                        if (tempSinkHelper.m_AfterMemberDocumentCreatedDelegate != null && tempSinkHelper.m_AfterMemberDocumentCreatedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(tempIndex);
                            m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            
                            // Example: with two sinks, removing one sees tempCount 2 and keeps the
                            // connection point. Removing the other sees tempCount 1, releases the
                            // COM reference and nulls both fields, so the next add_ calls Init
                            // again.
                            if (tempCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            // Stopping right after RemoveAt keeps the loop from indexing past the
                            // shortened list with the stale tempCount.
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
        /// Follows the same subscribe pattern, but stores the handler in the sink's renamed
        /// delegate, so this sink forwards only renames.
        /// </summary>
        public void add_AfterMemberDocumentRenamed(ISEFamilyOfPartsEvents_AfterMemberDocumentRenamedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                var tempSinkHelper = new ISEFamilyOfPartsEvents_SinkHelper();
                m_ConnectionPoint.Advise(tempSinkHelper, out int tempCookie);

                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_AfterMemberDocumentRenamedDelegate = handler;

                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on the renamed delegate instead. Because all three events share one list, the
        /// connection point is released only when no sink for any event remains.
        /// </summary>
        public void remove_AfterMemberDocumentRenamed(ISEFamilyOfPartsEvents_AfterMemberDocumentRenamedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tempCount = m_aEventSinkHelpers.Count;

                    for (int tempIndex = 0; tempIndex < tempCount; ++tempIndex)
                    {
                        var tempSinkHelper = (ISEFamilyOfPartsEvents_SinkHelper) m_aEventSinkHelpers[tempIndex];

                        if (tempSinkHelper.m_AfterMemberDocumentRenamedDelegate != null && tempSinkHelper.m_AfterMemberDocumentRenamedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(tempIndex);
                            m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);

                            if (tempCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
        /// Subscribes a before-deletion handler on a new sink that shares the connection point and
        /// list with the other events.
        /// </summary>
        public void add_BeforeMemberDocumentDeleted(ISEFamilyOfPartsEvents_BeforeMemberDocumentDeletedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                var tempSinkHelper = new ISEFamilyOfPartsEvents_SinkHelper();
                m_ConnectionPoint.Advise(tempSinkHelper, out int tempCookie);

                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_BeforeMemberDocumentDeletedDelegate = handler;

                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Drops the first sink holding this handler as its before-deletion delegate, using the
        /// same last-sink release rule.
        /// </summary>
        public void remove_BeforeMemberDocumentDeleted(ISEFamilyOfPartsEvents_BeforeMemberDocumentDeletedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tempCount = m_aEventSinkHelpers.Count;

                    for (int tempIndex = 0; tempIndex < tempCount; ++tempIndex)
                    {
                        var tempSinkHelper = (ISEFamilyOfPartsEvents_SinkHelper) m_aEventSinkHelpers[tempIndex];

                        if (tempSinkHelper.m_BeforeMemberDocumentDeletedDelegate != null && tempSinkHelper.m_BeforeMemberDocumentDeletedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(tempIndex);
                            m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);

                            if (tempCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
        /// Only stores the container; no COM call happens until the first add_. The cast throws
        /// InvalidCastException if the object does not expose IConnectionPointContainer.
        /// </summary>
        public ISEFamilyOfPartsEvents_EventProvider(object connectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        /// <summary>
        /// Runs the same teardown as Finalize, then tells the garbage collector not to finalize
        /// this object.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Passes the connection point and the sink list by reference, so the teardown routine can
        /// replace them. The lambda reads each sink's cookie, because the list holds untyped
        /// objects.
        /// </summary>
        public void Finalize()
        {
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEFamilyOfPartsEvents_SinkHelper)sinkHelper).m_dwCookie);
        }

        /// <summary>
        /// Holds the sinks for all three events in subscription order. It is null until the first
        /// add_ and null again after the last sink is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null whenever no sink is advised. The add_ methods take that as the signal to call Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
    }
}
