/*
 * Carries the extended family-of-parts event interface from a COM connection point to .NET
 * handlers. On first subscription the provider asks the container for the connection point and
 * starts an empty sink list. Every add_ advises a fresh sink helper carrying just that handler and
 * records it. Every remove_ unadvises the first sink holding an equal handler. All three events
 * share the connection point and the list under a lock on the provider. When the final sink goes,
 * the COM reference is released and the state resets so Init can run again.
 */
using System;
using System.Runtime.InteropServices.ComTypes;

namespace SolidEdgeFramework
{
    internal sealed partial class ISEFamilyOfPartsExEvents_EventProvider : ISEFamilyOfPartsExEvents_Event, IDisposable
    {
        /// <summary>
        /// Called from the add_ methods only, while the lock is held and the connection point is
        /// null. It makes the connection point and the sink list available together.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tempConnectionPoint = null;
            // Identifies the extended event interface; ISEFamilyOfPartsExEvents_SinkHelper objects
            // are the sinks advised on the point found with it.
            var tempInterfaceIID = new Guid(0xdd8a8f60, 0xb2af, 0x4bfd, 0xa1, 0x6, 0x99, 0xd3, 0x71, 0x7a, 0x76, 0x50);
            
            m_ConnectionPointContainer.FindConnectionPoint(ref tempInterfaceIID, out tempConnectionPoint);

            m_ConnectionPoint = tempConnectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Every subscription is its own Advise connection. Subscribing the same handler twice
        /// therefore creates two sinks, and two remove_ calls are needed to undo it.
        /// </summary>
        public void add_AfterMemberDocumentCreated(ISEFamilyOfPartsExEvents_AfterMemberDocumentCreatedEventHandler handler)
        {
            // Holding the provider's monitor keeps concurrent add_ and remove_ calls from racing
            // on Init, the list or the connection point.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                var tempSinkHelper = new ISEFamilyOfPartsExEvents_SinkHelper();
                // The handler is attached only after Advise succeeds. Events arriving before that
                // see a null delegate in the sink and do nothing. A failing Advise leaves the list
                // untouched, and the finally block still releases the lock.
                m_ConnectionPoint.Advise(tempSinkHelper, out int tempCookie);
                
                // Kept on the sink so the matching remove_ can Unadvise exactly this connection.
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
        /// Walks the list for the first sink whose created-event delegate equals the handler,
        /// skipping sinks made for the other events. It does nothing if no sink matches or the list
        /// is already null.
        /// </summary>
        public void remove_AfterMemberDocumentCreated(ISEFamilyOfPartsExEvents_AfterMemberDocumentCreatedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Taken before RemoveAt, so a value of 1 means the sink being removed is the
                    // only one left.
                    int tempCount = m_aEventSinkHelpers.Count;

                    for (int tempIndex = 0; tempIndex < tempCount; ++tempIndex)
                    {
                        var tempSinkHelper = (ISEFamilyOfPartsExEvents_SinkHelper) m_aEventSinkHelpers[tempIndex];

                        if (tempSinkHelper.m_AfterMemberDocumentCreatedDelegate != null && tempSinkHelper.m_AfterMemberDocumentCreatedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(tempIndex);
                            m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            
                            // Example: after three subscriptions, the first two removals see
                            // counts 3 and 2 and keep the connection. The third sees 1, releases
                            // the connection point and nulls both fields.
                            if (tempCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            // The loop must end after a removal, because tempCount no longer
                            // matches the shortened list.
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
        /// Subscribes a rename handler on a new sink of its own, filling only that sink's renamed
        /// delegate.
        /// </summary>
        public void add_AfterMemberDocumentRenamed(ISEFamilyOfPartsExEvents_AfterMemberDocumentRenamedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                var tempSinkHelper = new ISEFamilyOfPartsExEvents_SinkHelper();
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
        /// Unsubscribes a rename handler by matching the renamed delegate. The release of the
        /// connection point still waits for sinks of every event to be gone.
        /// </summary>
        public void remove_AfterMemberDocumentRenamed(ISEFamilyOfPartsExEvents_AfterMemberDocumentRenamedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tempCount = m_aEventSinkHelpers.Count;

                    for (int tempIndex = 0; tempIndex < tempCount; ++tempIndex)
                    {
                        var tempSinkHelper = (ISEFamilyOfPartsExEvents_SinkHelper) m_aEventSinkHelpers[tempIndex];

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
        /// Subscribes a before-deletion handler with the same advise-then-store order.
        /// </summary>
        public void add_BeforeMemberDocumentDeleted(ISEFamilyOfPartsExEvents_BeforeMemberDocumentDeletedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                var tempSinkHelper = new ISEFamilyOfPartsExEvents_SinkHelper();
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
        /// Removes one sink carrying this before-deletion handler and applies the same last-sink
        /// release.
        /// </summary>
        public void remove_BeforeMemberDocumentDeleted(ISEFamilyOfPartsExEvents_BeforeMemberDocumentDeletedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tempCount = m_aEventSinkHelpers.Count;

                    for (int tempIndex = 0; tempIndex < tempCount; ++tempIndex)
                    {
                        var tempSinkHelper = (ISEFamilyOfPartsExEvents_SinkHelper) m_aEventSinkHelpers[tempIndex];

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
        /// Stores the container and defers every COM call to the first add_. It throws
        /// InvalidCastException if the object is not an IConnectionPointContainer.
        /// </summary>
        public ISEFamilyOfPartsExEvents_EventProvider(object connectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        /// <summary>
        /// Performs the teardown directly, then suppresses finalization since nothing is left for
        /// the finalizer to do here.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            // Gives the shared teardown routine the two fields by reference, plus a lambda that
            // casts each untyped list entry to this sink type to read its cookie.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEFamilyOfPartsExEvents_SinkHelper)sinkHelper).m_dwCookie);
        }

        /// <summary>
        /// All advised sinks, in subscription order, for every event; null before the first add_
        /// and after the last remove_.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// A null value tells the add_ methods to run Init before advising.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
    }
}
