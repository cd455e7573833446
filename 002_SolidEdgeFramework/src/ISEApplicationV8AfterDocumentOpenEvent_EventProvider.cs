/*
 * Bridges .NET subscriptions for the document-open event onto a COM connection point of the object
 * passed to the constructor. Each added handler gets its own sink, advised separately, and the
 * sink keeps its cookie so the matching removal can unadvise it. The connection point and sink
 * list are created on the first add and dropped when the last sink is removed, so a later add
 * starts over through Init. Add and remove calls run under a lock on the instance.
 */
#pragma warning disable CS1591

namespace SolidEdgeFramework
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class ISEApplicationV8AfterDocumentOpenEvent_EventProvider : global::SolidEdgeFramework.ISEApplicationV8AfterDocumentOpenEvent_Event, IDisposable
    {
        /// <summary>
        /// Source of the connection point; set by the constructor and read only by Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink per added handler, in add order; null until the first add and again after the
        /// last removal.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            System.Guid IID_ISEApplicationV8AfterDocumentOpenEvent;
            IID_ISEApplicationV8AfterDocumentOpenEvent = new System.Guid(new byte[] { 140, 176, 212, 124, 32, 253, 222, 77, 139, 59, 25, 212, 219, 18, 158, 222 });
            // Returns through tmp the connection point for the interface ID built just above.
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_ISEApplicationV8AfterDocumentOpenEvent, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_AfterDocumentOpen(global::SolidEdgeFramework.ISEApplicationV8AfterDocumentOpenEvent_AfterDocumentOpenEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                global::SolidEdgeFramework.ISEApplicationV8AfterDocumentOpenEvent_SinkHelper tmp = null;
                int cookie = 0;
                tmp = new global::SolidEdgeFramework.ISEApplicationV8AfterDocumentOpenEvent_SinkHelper();
                // The sink is advised before its delegate is set; a callback arriving in between
                // finds a null delegate, and the sink ignores it.
                m_ConnectionPoint.Advise(tmp, out cookie);
                tmp.m_dwCookie = cookie;
                tmp.m_AfterDocumentOpenDelegate = handler;
                m_aEventSinkHelpers.Add(tmp);
            }
        }

        public void remove_AfterDocumentOpen(global::SolidEdgeFramework.ISEApplicationV8AfterDocumentOpenEvent_AfterDocumentOpenEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    // Count is read once, which works only because the loop breaks right after the
                    // RemoveAt that shrinks the list.
                    for (int i = 0; i < count; ++i)
                    {
                        var tmp = (SolidEdgeFramework.ISEApplicationV8AfterDocumentOpenEvent_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate equality decides the match, so a handler added twice has two
                        // sinks, and each removal unadvises only the first one found.
                        if (tmp.m_AfterDocumentOpenDelegate != null && tmp.m_AfterDocumentOpenDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            // Count was taken before the removal, so 1 means the list is now
                            // empty: the point is released and both fields are nulled, so the next
                            // add runs Init again.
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

        public ISEApplicationV8AfterDocumentOpenEvent_EventProvider(Object RCWObject)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)RCWObject;
        }
        public void Dispose()
        {
            // Teardown goes through the Finalize method, then finalization is suppressed for this
            // instance.
            Finalize();
            GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEApplicationV8AfterDocumentOpenEvent_SinkHelper)sinkHelper).m_dwCookie);
        }
    }
}
#pragma warning restore CS1591
