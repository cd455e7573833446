/*
 * Delivers view events from a COM connection point to .NET handlers for the Changed, Destroyed and
 * StyleChanged events. The first add_ looks up the connection point and creates the sink list.
 * Each add_ then advises a new sink helper holding only that handler and records it. Each remove_
 * finds the first sink with an equal handler, unadvises it, and releases the connection point once
 * that sink was the last one. A lock on the provider guards the shared fields.
 */
using System;
using System.Runtime.InteropServices.ComTypes;

namespace SolidEdgeFramework
{
    internal sealed partial class ISEViewEvents_EventProvider : ISEViewEvents_Event, IDisposable
    {
        /// <summary>
        /// Runs only from an add_ method, under the lock, while no connection point is held. It
        /// sets up the connection point and an empty list together.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tempConnectionPoint = null;
            // Identifies the view event interface; ISEViewEvents_SinkHelper objects are what gets
            // advised on the point it finds.
            var tempInterfaceIID = new Guid(0x5bdaad31, 0x966b, 0x11d1, 0xae, 0xcb, 0x8, 0x0, 0x36, 0x16, 0xce, 0x2);
            
            m_ConnectionPointContainer.FindConnectionPoint(ref tempInterfaceIID, out tempConnectionPoint);

            m_ConnectionPoint = tempConnectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Gives the handler a dedicated sink and connection. Repeated subscriptions of one handler
        /// each get a cookie, and each needs its own removal.
        /// </summary>
        public void add_Changed(ISEViewEvents_ChangedEventHandler handler)
        {
            // All add_ and remove_ calls on one provider run one at a time under its monitor.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                var tempSinkHelper = new ISEViewEvents_SinkHelper();
                // Advise comes before the delegate is stored. A Changed event in that gap meets a
                // null delegate and is dropped by the sink. If Advise throws, nothing is recorded
                // and the lock is still released.
                m_ConnectionPoint.Advise(tempSinkHelper, out int tempCookie);
                
                // Stored on the sink so remove_Changed can later Unadvise this specific
                // connection.
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_ChangedDelegate = handler;
                
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Finds the first sink whose Changed delegate equals the handler. Sinks for Destroyed or
        /// StyleChanged hold null here and are passed over. No match, or a null list, changes
        /// nothing.
        /// </summary>
        public void remove_Changed(ISEViewEvents_ChangedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Read before RemoveAt, so it counts the sink being removed as well.
                    int tempCount = m_aEventSinkHelpers.Count;

                    for (int tempIndex = 0; tempIndex < tempCount; ++tempIndex)
                    {
                        var tempSinkHelper = (ISEViewEvents_SinkHelper) m_aEventSinkHelpers[tempIndex];

                        if (tempSinkHelper.m_ChangedDelegate != null && tempSinkHelper.m_ChangedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(tempIndex);
                            m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            
                            // Example: one Changed and one Destroyed handler give two sinks.
                            // Removing Changed sees 2 and keeps the connection. Removing Destroyed
                            // later sees 1, releases it, and nulls both fields.
                            if (tempCount == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            // Exits right after the removal, since the stale tempCount would
                            // otherwise index past the shortened list.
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
        /// Subscribes a Destroyed handler on its own sink, filling only that sink's destroyed
        /// delegate.
        /// </summary>
        public void add_Destroyed(ISEViewEvents_DestroyedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                var tempSinkHelper = new ISEViewEvents_SinkHelper();
                m_ConnectionPoint.Advise(tempSinkHelper, out int tempCookie);

                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_DestroyedDelegate = handler;

                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on the destroyed delegate and follows the same one-removal, last-sink release
        /// rules.
        /// </summary>
        public void remove_Destroyed(ISEViewEvents_DestroyedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tempCount = m_aEventSinkHelpers.Count;

                    for (int tempIndex = 0; tempIndex < tempCount; ++tempIndex)
                    {
                        var tempSinkHelper = (ISEViewEvents_SinkHelper) m_aEventSinkHelpers[tempIndex];

                        if (tempSinkHelper.m_DestroyedDelegate != null && tempSinkHelper.m_DestroyedDelegate.Equals(handler))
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
        /// Subscribes a StyleChanged handler with the same advise-then-store order.
        /// </summary>
        public void add_StyleChanged(ISEViewEvents_StyleChangedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                var tempSinkHelper = new ISEViewEvents_SinkHelper();
                m_ConnectionPoint.Advise(tempSinkHelper, out int tempCookie);

                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_StyleChangedDelegate = handler;

                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one sink holding this StyleChanged handler. The connection point is released
        /// only when the list had just this sink.
        /// </summary>
        public void remove_StyleChanged(ISEViewEvents_StyleChangedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tempCount = m_aEventSinkHelpers.Count;

                    for (int tempIndex = 0; tempIndex < tempCount; ++tempIndex)
                    {
                        var tempSinkHelper = (ISEViewEvents_SinkHelper) m_aEventSinkHelpers[tempIndex];

                        if (tempSinkHelper.m_StyleChangedDelegate != null && tempSinkHelper.m_StyleChangedDelegate.Equals(handler))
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
        /// Keeps the container for later and makes no COM call yet. A non-container object makes
        /// the cast throw InvalidCastException.
        /// </summary>
        public ISEViewEvents_EventProvider(object connectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        /// <summary>
        /// Runs the teardown now and then suppresses finalization of this object.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            // Hands the connection point and list by reference, so they can be replaced, with a
            // lambda that reads the cookie from each untyped list entry.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEViewEvents_SinkHelper)sinkHelper).m_dwCookie);
        }

        /// <summary>
        /// Sinks for all three view events, in subscription order; null before the first add_ and
        /// after the last removal.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null means no sink is advised, which the add_ methods take as the cue to call Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
    }
}
