/*
 * Bridges six .NET events about model recompute and feature changes onto one COM connection point
 * of the object passed to the constructor. Each add_ method makes a new sink with only its own
 * delegate field set, advises it, and stores it with its cookie in a list shared by all six
 * events. Each remove_ method finds the first sink whose matching delegate field equals the
 * handler and unadvises it. The connection point and list are created by the first add of any
 * event and released when the last sink of any event goes, after which the next add starts over
 * through Init. Add and remove calls run under a lock on the instance.
 */
#pragma warning disable CS1591

namespace SolidEdgeFramework
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class ISEModelRecomputeEvents_EventProvider : global::SolidEdgeFramework.ISEModelRecomputeEvents_Event, IDisposable
    {
        /// <summary>
        /// Cast from the constructor argument; only Init uses it, possibly several times over the
        /// instance's life.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Sinks for all six events mixed together in add order; null before the first add and
        /// after the last removal.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null doubles as the signal that Init must run; it is set back to null only by a removal
        /// that empties the list.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            System.Guid IID_ISEModelRecomputeEvents;
            IID_ISEModelRecomputeEvents = new System.Guid(new byte[] { 209, 223, 137, 106, 125, 158, 209, 17, 174, 204, 8, 0, 54, 22, 206, 2 });
            // Returns through tmp the point for the interface ID built just above; this one point
            // serves all six events.
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_ISEModelRecomputeEvents, out tmp);
            m_ConnectionPoint = tmp;
            // A fresh list is made here, so sinks from before a teardown are never carried over.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_BeforeRecompute(global::SolidEdgeFramework.ISEModelRecomputeEvents_BeforeRecomputeEventHandler handler)
        {
            lock (this)
            {
                // Each add_ method checks this, so whichever event is subscribed first sets up the
                // shared state.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper tmp = null;
                int cookie = 0;
                tmp = new global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper();
                // Advise returns the cookie that identifies this sink to the connection point; it
                // is stored on the sink because Unadvise needs it later.
                m_ConnectionPoint.Advise(tmp, out cookie);
                tmp.m_dwCookie = cookie;
                // Only this delegate field is set; the sink's other five stay null, which hides it
                // from the other events' remove_ searches.
                tmp.m_BeforeRecomputeDelegate = handler;
                m_aEventSinkHelpers.Add(tmp);
            }
        }

        public void remove_BeforeRecompute(global::SolidEdgeFramework.ISEModelRecomputeEvents_BeforeRecomputeEventHandler handler)
        {
            lock (this)
            {
                // A remove before any add, or after teardown, finds a null list and does nothing;
                // a handler that was never added is simply not found.
                if (m_aEventSinkHelpers != null)
                {
                    // Count is taken once, which holds because the loop breaks straight after the
                    // RemoveAt that shrinks the list.
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        var tmp = (SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The null check passes over sinks made for the other five events;
                        // delegate equality then picks the first sink for this handler, so a
                        // handler added twice needs two removals.
                        if (tmp.m_BeforeRecomputeDelegate != null && tmp.m_BeforeRecomputeDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            // Count predates the removal, so 1 means no sink of any event remains.
                            // For example, with two BeforeRecompute sinks and one AfterRecompute
                            // sink, count is 3 and the point is kept; once a single sink is left,
                            // its removal releases the point and nulls both fields.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        public void add_AfterFeatureIsAdded(global::SolidEdgeFramework.ISEModelRecomputeEvents_AfterFeatureIsAddedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper tmp = null;
                int cookie = 0;
                tmp = new global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper();
                m_ConnectionPoint.Advise(tmp, out cookie);
                tmp.m_dwCookie = cookie;
                // Fills only the AfterFeatureIsAdded field of a new sink advised on the shared
                // point, following the add_BeforeRecompute pattern.
                tmp.m_AfterFeatureIsAddedDelegate = handler;
                m_aEventSinkHelpers.Add(tmp);
            }
        }

        public void remove_AfterFeatureIsAdded(global::SolidEdgeFramework.ISEModelRecomputeEvents_AfterFeatureIsAddedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        var tmp = (SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Sinks whose AfterFeatureIsAdded field is null belong to other events and
                        // are skipped.
                        if (tmp.m_AfterFeatureIsAddedDelegate != null && tmp.m_AfterFeatureIsAddedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            // Reached only when this was the last sink of any event, not just the
                            // last AfterFeatureIsAdded sink.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        public void add_BeforeFeatureIsDeleted(global::SolidEdgeFramework.ISEModelRecomputeEvents_BeforeFeatureIsDeletedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper tmp = null;
                int cookie = 0;
                tmp = new global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper();
                m_ConnectionPoint.Advise(tmp, out cookie);
                tmp.m_dwCookie = cookie;
                // Only the BeforeFeatureIsDeleted field is set, so this sink is found only by
                // remove_BeforeFeatureIsDeleted.
                tmp.m_BeforeFeatureIsDeletedDelegate = handler;
                m_aEventSinkHelpers.Add(tmp);
            }
        }

        public void remove_BeforeFeatureIsDeleted(global::SolidEdgeFramework.ISEModelRecomputeEvents_BeforeFeatureIsDeletedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        var tmp = (SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A sink created by any other add_ method has a null field here and is
                        // never matched.
                        if (tmp.m_BeforeFeatureIsDeletedDelegate != null && tmp.m_BeforeFeatureIsDeletedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            // Teardown depends on the total count across all six events, so
                            // deleting-feature handlers alone don't release a point still used by
                            // others.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        public void add_AfterFeatureIsModified(global::SolidEdgeFramework.ISEModelRecomputeEvents_AfterFeatureIsModifiedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper tmp = null;
                int cookie = 0;
                tmp = new global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper();
                m_ConnectionPoint.Advise(tmp, out cookie);
                tmp.m_dwCookie = cookie;
                // Sets only the AfterFeatureIsModified field; the cookie was already stored on the
                // line above.
                tmp.m_AfterFeatureIsModifiedDelegate = handler;
                m_aEventSinkHelpers.Add(tmp);
            }
        }

        public void remove_AfterFeatureIsModified(global::SolidEdgeFramework.ISEModelRecomputeEvents_AfterFeatureIsModifiedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        var tmp = (SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The first equal AfterFeatureIsModified delegate wins; later duplicates
                        // remain advised.
                        if (tmp.m_AfterFeatureIsModifiedDelegate != null && tmp.m_AfterFeatureIsModifiedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        public void add_AfterRecompute(global::SolidEdgeFramework.ISEModelRecomputeEvents_AfterRecomputeEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper tmp = null;
                int cookie = 0;
                tmp = new global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper();
                m_ConnectionPoint.Advise(tmp, out cookie);
                tmp.m_dwCookie = cookie;
                // Sets only the AfterRecompute field, so this sink responds just to that callback.
                tmp.m_AfterRecomputeDelegate = handler;
                m_aEventSinkHelpers.Add(tmp);
            }
        }

        public void remove_AfterRecompute(global::SolidEdgeFramework.ISEModelRecomputeEvents_AfterRecomputeEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        var tmp = (SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Matches only sinks created by add_AfterRecompute with an equal delegate.
                        if (tmp.m_AfterRecomputeDelegate != null && tmp.m_AfterRecomputeDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        public void add_BeforeModelIsDeleted(global::SolidEdgeFramework.ISEModelRecomputeEvents_BeforeModelIsDeletedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper tmp = null;
                int cookie = 0;
                tmp = new global::SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper();
                m_ConnectionPoint.Advise(tmp, out cookie);
                tmp.m_dwCookie = cookie;
                // Sets only the BeforeModelIsDeleted field before the sink joins the shared list.
                tmp.m_BeforeModelIsDeletedDelegate = handler;
                m_aEventSinkHelpers.Add(tmp);
            }
        }

        public void remove_BeforeModelIsDeleted(global::SolidEdgeFramework.ISEModelRecomputeEvents_BeforeModelIsDeletedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        var tmp = (SolidEdgeFramework.ISEModelRecomputeEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (tmp.m_BeforeModelIsDeletedDelegate != null && tmp.m_BeforeModelIsDeletedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            // As in the other remove_ methods, the last sink of any kind releases
                            // the shared point.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        public ISEModelRecomputeEvents_EventProvider(Object RCWObject)
        {
            // The cast throws InvalidCastException here if the object is not a connection point
            // container, before any event is added.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)RCWObject;
        }
        public void Dispose()
        {
            // Teardown goes through the Finalize method below, then finalization is suppressed for
            // this instance.
            Finalize();
            GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            // Passes the point and list by reference to EventProviderFinalizer.UnadviseAll,
            // together with a lambda that reads each sink's cookie; the cast matches the only sink
            // type added to the list.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEModelRecomputeEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }
}
#pragma warning restore CS1591
