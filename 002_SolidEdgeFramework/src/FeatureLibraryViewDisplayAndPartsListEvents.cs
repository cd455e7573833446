/*
 * Connects four COM event sources to .NET delegates: feature library document events, view events,
 * display events that carry hDC, scale and status arguments, and parts list update events. Each
 * provider wraps an object cast to IConnectionPointContainer. On the first add it looks up the
 * connection point for one outgoing interface and starts a list of sink helpers that all of its
 * events share. Every add creates a new sink, advises it, stores the returned cookie and puts the
 * handler into that sink's field for the event. Every remove unadvises the first sink holding an
 * equal delegate, and releases the connection point when the list empties; all adds and removes
 * lock the provider instance.
 */
namespace SolidEdgeFramework
{
    
    
    /// <summary>
    ///The EventProvider class allows a user to sink ISEFeatureLibraryEvents events using the delegates associated with the event.
    ///</summary>
    internal sealed class ISEFeatureLibraryEvents_EventProvider : SolidEdgeFramework.ISEFeatureLibraryEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// The object passed to the constructor, viewed as a connection point container. It is kept
        /// for the provider's whole life so that Init can look the connection point up again after
        /// the last handler was removed and the connection point released.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One sink helper per subscribed handler, across all three feature library events, in the
        /// order they were added. It is null before the first add and again after the last remove,
        /// and remove treats null as nothing subscribed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Found lazily by Init. A null value is what tells an add method to call Init, and remove
        /// sets it back to null right after releasing it when the final sink is unadvised.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Called only from the add methods, under the lock, when no connection point is held. That
        /// happens on the first add, and on an add after the last remove, when the list is also
        /// null, so creating a new list here discards no sinks.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            // The interface ID is built from its 16-byte form and decides which outgoing interface
            // this provider listens to. The interop declaration of FindConnectionPoint turns a
            // failure result into an exception, which leaves the add method after its finally
            // block releases the lock.
            System.Guid tmpGuid = new System.Guid(new byte[] { 105, 22, 247, 235, 240, 172, 211, 17, 163, 243, 0, 4, 172, 150, 154, 93 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            // A fresh list is needed because remove drops the old reference when it releases the
            // connection point, and the add that called Init adds to this list right away.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Subscribes a handler by giving it a sink of its own. It locks the provider, runs Init if
        /// no connection point is held, advises the new sink, and only then stores the cookie and
        /// handler and lists the sink. Adding the same handler twice advises two separate sinks,
        /// and each remove call takes out only one of them.
        /// </summary>
        public void add_AfterFeatureLibraryDocumentCreated(SolidEdgeFramework.ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentCreatedEventHandler handler)
        {
            int cookie;
            // Locks on the provider itself, so adds and removes for all of this provider's events
            // run one at a time, and the lazy Init cannot run twice at once.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper sinkHelper = new SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper();
                // Advise registers the sink with the COM source and returns the cookie. That
                // cookie is the only key Unadvise accepts later, so it is kept on the sink itself.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_AfterFeatureLibraryDocumentCreatedDelegate = handler;
                // The sink joins the list only after Advise returned, so an exception from Advise
                // leaves the list as it was, though Init may already have run.
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                // Exit sits in finally so that an exception from Init or Advise does not leave the
                // provider locked for later callers.
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes one occurrence of the handler. It scans the shared list for the first sink
        /// whose delegate for this event equals the handler. Delegate equality compares target and
        /// method, so a newly built delegate for the same method and object also matches. If the
        /// list is null or no sink matches, nothing changes.
        /// </summary>
        public void remove_AfterFeatureLibraryDocumentCreated(SolidEdgeFramework.ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentCreatedEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                // A null list means no add has happened yet, or the last sink was already removed
                // and the connection point released.
                if ((this.m_aEventSinkHelpers != null))
                {
                    // The count covers sinks for every event of this provider and is taken before
                    // the removal, and it decides whether the connection point is still needed.
                    // Example: with one Created sink and one Renamed sink, count is 2, so removing
                    // Created stops at the break and keeps the connection point for Renamed.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // The null test lets the scan pass over sinks that carry no handler for
                        // this event.
                        if (((sinkHelper.m_AfterFeatureLibraryDocumentCreatedDelegate != null) 
                                    && sinkHelper.m_AfterFeatureLibraryDocumentCreatedDelegate.Equals(handler)))
                        {
                            // The sink leaves the list before Unadvise. The loop always ends after
                            // a removal, so the indexes that RemoveAt shifts are never read.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // More than one sink before this removal means others remain, and they
                            // still need the connection point to stay in place.
                            if ((count > 1))
                            {
                                break;
                            }
                            // Reached only when this was the sole sink. The connection point's
                            // runtime wrapper is released and both fields are nulled, so the next
                            // add calls Init and looks the connection point up again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Follows the same steps as the Created add, but stores the handler in the renamed field
        /// of a fresh sink. That sink shares the list and connection point with the sinks for the
        /// other feature library events.
        /// </summary>
        public void add_AfterFeatureLibraryDocumentRenamed(SolidEdgeFramework.ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentRenamedEventHandler handler)
        {
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper sinkHelper = new SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper();
                // The cookie is specific to this sink. Two adds of the same handler get two
                // different cookies, and each remove call unadvises one of them.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_AfterFeatureLibraryDocumentRenamedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Mirrors the Created remove but matches on the renamed field. Since the count spans every
        /// sink in the list, the connection point is released only when this removal empties the
        /// list.
        /// </summary>
        public void remove_AfterFeatureLibraryDocumentRenamed(SolidEdgeFramework.ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentRenamedEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_AfterFeatureLibraryDocumentRenamedDelegate != null) 
                                    && sinkHelper.m_AfterFeatureLibraryDocumentRenamedDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: a single Renamed sink gives count 1, so control falls
                            // through to the release below. Two sinks for any events give count 2,
                            // and the loop stops here.
                            if ((count > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Same pattern for the deleted notification: lock, lazy Init, advise a new sink, then
        /// record the cookie and the handler in the deleted field.
        /// </summary>
        public void add_AfterFeatureLibraryDocumentDeleted(SolidEdgeFramework.ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentDeletedEventHandler handler)
        {
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper sinkHelper = new SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_AfterFeatureLibraryDocumentDeletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first sink whose deleted field equals the handler, unadvises it, and
        /// releases the connection point if it was the last sink of any kind.
        /// </summary>
        public void remove_AfterFeatureLibraryDocumentDeleted(SolidEdgeFramework.ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentDeletedEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.ISEFeatureLibraryEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_AfterFeatureLibraryDocumentDeletedDelegate != null) 
                                    && sinkHelper.m_AfterFeatureLibraryDocumentDeletedDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Checks the count from before the removal: one means the list is now
                            // empty, so the teardown below runs.
                            if ((count > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Only stores the wrapped object; no connection point is looked up until the first add.
        /// The cast throws InvalidCastException if the object does not support the container
        /// interface.
        /// </summary>
        public ISEFeatureLibraryEvents_EventProvider(object objToWrap)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(objToWrap));
        }
        
        /// <summary>
        /// Runs the teardown in Finalize and then calls GC.SuppressFinalize on this provider.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            // Hands the connection point and the sink list to the shared routine by reference, so
            // it works on the provider's own fields rather than on copies. It also passes a
            // selector that reads each sink's cookie; only this provider's sink type is ever added
            // to the list, so the cast in the selector holds.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEFeatureLibraryEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }
    
    /// <summary>
    ///The class SinkHelper is a default implementation of DISEViewEvents interface.
    ///</summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class DISEViewEvents_SinkHelper : SolidEdgeFramework.DISEViewEvents
    {
        
        /// <summary>
        /// Set only by add_Changed, on a sink created for that event. Sinks made by the other adds
        /// leave it null and so ignore Changed.
        /// </summary>
        public SolidEdgeFramework.DISEViewEvents_ChangedEventHandler m_ChangedDelegate;
        
        /// <summary>
        /// Set only by add_Destroyed. Null on sinks advised for Changed or StyleChanged.
        /// </summary>
        public SolidEdgeFramework.DISEViewEvents_DestroyedEventHandler m_DestroyedDelegate;
        
        /// <summary>
        /// Set only by add_StyleChanged. Null on sinks advised for the other two view events.
        /// </summary>
        public SolidEdgeFramework.DISEViewEvents_StyleChangedEventHandler m_StyleChangedDelegate;
        
        /// <summary>
        /// The cookie returned by Advise. It is 0 from the constructor until the provider stores
        /// the real value right after Advise returns, and the provider's Unadvise call relies on
        /// it.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The COM source calls this on each sink advised on the connection point, but only a sink
        /// created by add_Changed forwards it. Example: with three sinks, one per event, a Changed
        /// notification reaches all three, and only one of them runs a handler.
        /// </summary>
        public void Changed()
        {
            if ((this.m_ChangedDelegate != null))
            {
                this.m_ChangedDelegate();
            }
            return;
        }
        
        /// <summary>
        /// Forwards to the handler only on the sink made by add_Destroyed. On the other sinks this
        /// call returns without effect.
        /// </summary>
        public void Destroyed()
        {
            if ((this.m_DestroyedDelegate != null))
            {
                this.m_DestroyedDelegate();
            }
            return;
        }
        
        /// <summary>
        /// Forwards to the handler only on the sink made by add_StyleChanged. On the other sinks
        /// this call returns without effect.
        /// </summary>
        public void StyleChanged()
        {
            if ((this.m_StyleChangedDelegate != null))
            {
                this.m_StyleChangedDelegate();
            }
            return;
        }
        
        /// <summary>
        /// Internal, so sinks are created from within this assembly, as the provider's add methods
        /// do. Every field starts cleared, and each add then fills in the cookie and exactly one
        /// delegate.
        /// </summary>
        internal DISEViewEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ChangedDelegate = null;
            this.m_DestroyedDelegate = null;
            this.m_StyleChangedDelegate = null;
        }
    }
    
    /// <summary>
    ///The EventProvider class allows a user to sink DISEViewEvents events using the delegates associated with the event.
    ///</summary>
    internal sealed class DISEViewEvents_EventProvider : SolidEdgeFramework.DISEViewEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// The wrapped object as a container. It is kept so the view connection point can be looked
        /// up again after a full release.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Shared by Changed, Destroyed and StyleChanged sinks. It is null before the first add and
        /// after the last remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// The view connection point. It is null until the first add, and null again after the last
        /// sink is unadvised and the connection point released.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the view event connection point and starts an empty sink list. It is reached
        /// only from an add under the lock, while no connection point is held.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            // The view interface ID, built from its 16-byte form. A failed lookup surfaces as an
            // exception from the add method that called Init.
            System.Guid tmpGuid = new System.Guid(new byte[] { 50, 173, 218, 91, 107, 150, 209, 17, 174, 203, 8, 0, 54, 22, 206, 2 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Locks the provider, initializes the connection point if none is held, advises a sink
        /// that carries only this Changed handler, and lists it once its cookie is known.
        /// </summary>
        public void add_Changed(SolidEdgeFramework.DISEViewEvents_ChangedEventHandler handler)
        {
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.DISEViewEvents_SinkHelper sinkHelper = new SolidEdgeFramework.DISEViewEvents_SinkHelper();
                // Advise goes first because the sink needs the returned cookie before it can be
                // stored for a later Unadvise.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Finds the first sink whose Changed delegate equals the handler, removes and unadvises
        /// it, and releases the connection point only when no sinks of any view event remain. An
        /// unknown handler or a null list leaves everything unchanged.
        /// </summary>
        public void remove_Changed(SolidEdgeFramework.DISEViewEvents_ChangedEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    // Example: a Changed sink and a Destroyed sink give count 2. Removing Changed
                    // then keeps the connection point, and a later removal of Destroyed sees count
                    // 1 and releases it.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.DISEViewEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.DISEViewEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_ChangedDelegate != null) 
                                    && sinkHelper.m_ChangedDelegate.Equals(handler)))
                        {
                            // Removal is followed straight away by a break on every path, so
                            // shifting the later entries does not disturb the loop.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1))
                            {
                                break;
                            }
                            // This line is reached only when the list held just the removed sink.
                            // Both fields are nulled afterwards so the next add runs Init again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Same flow as add_Changed, with the handler placed in the Destroyed field of its own
        /// sink.
        /// </summary>
        public void add_Destroyed(SolidEdgeFramework.DISEViewEvents_DestroyedEventHandler handler)
        {
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.DISEViewEvents_SinkHelper sinkHelper = new SolidEdgeFramework.DISEViewEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_DestroyedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one sink whose Destroyed delegate equals the handler. If the handler was added
        /// twice, one call leaves the other sink advised.
        /// </summary>
        public void remove_Destroyed(SolidEdgeFramework.DISEViewEvents_DestroyedEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.DISEViewEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.DISEViewEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_DestroyedDelegate != null) 
                                    && sinkHelper.m_DestroyedDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // When other sinks remain, the connection point stays in place for
                            // them.
                            if ((count > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Same flow as the other view adds, with the handler in the StyleChanged field of a new,
        /// separately advised sink.
        /// </summary>
        public void add_StyleChanged(SolidEdgeFramework.DISEViewEvents_StyleChangedEventHandler handler)
        {
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.DISEViewEvents_SinkHelper sinkHelper = new SolidEdgeFramework.DISEViewEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_StyleChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on the StyleChanged field and follows the same rules for release when the list
        /// empties.
        /// </summary>
        public void remove_StyleChanged(SolidEdgeFramework.DISEViewEvents_StyleChangedEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.DISEViewEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.DISEViewEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_StyleChangedDelegate != null) 
                                    && sinkHelper.m_StyleChangedDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // A count of one before the removal means the list is empty now, so
                            // the release path below runs.
                            if ((count > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Stores the wrapped object for the later lookup. A cast failure throws here, before any
        /// connection point work.
        /// </summary>
        public DISEViewEvents_EventProvider(object objToWrap)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(objToWrap));
        }
        
        /// <summary>
        /// Shares its teardown with Finalize and then calls GC.SuppressFinalize.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            // Same shared teardown, with a selector that casts each list entry to the view sink
            // type to read its cookie.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((DISEViewEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }
    
    /// <summary>
    ///The class SinkHelper is a default implementation of ISEhDCDisplayEvents interface.
    ///</summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class ISEhDCDisplayEvents_SinkHelper : SolidEdgeFramework.ISEhDCDisplayEvents
    {
        
        /// <summary>
        /// Set only by add_BeginDisplay. Sinks for the other three display events leave it null.
        /// </summary>
        public SolidEdgeFramework.ISEhDCDisplayEvents_BeginDisplayEventHandler m_BeginDisplayDelegate;
        
        public SolidEdgeFramework.ISEhDCDisplayEvents_EndDisplayEventHandler m_EndDisplayDelegate;
        
        /// <summary>
        /// Set only by add_BeginhDCMainDisplay. Its handler takes the hDC plus two by-ref values.
        /// </summary>
        public SolidEdgeFramework.ISEhDCDisplayEvents_BeginhDCMainDisplayEventHandler m_BeginhDCMainDisplayDelegate;
        
        public SolidEdgeFramework.ISEhDCDisplayEvents_EndhDCMainDisplayEventHandler m_EndhDCMainDisplayDelegate;
        
        /// <summary>
        /// The cookie from Advise, stored by the provider right after the call and needed later for
        /// Unadvise.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The COM source reaches every advised display sink, and this one forwards only if it was
        /// created for BeginDisplay.
        /// </summary>
        public void BeginDisplay()
        {
            if ((this.m_BeginDisplayDelegate != null))
            {
                this.m_BeginDisplayDelegate();
            }
            return;
        }
        
        /// <summary>
        /// Forwards only on the sink created by add_EndDisplay. Other sinks return at once.
        /// </summary>
        public void EndDisplay()
        {
            if ((this.m_EndDisplayDelegate != null))
            {
                this.m_EndDisplayDelegate();
            }
            return;
        }
        
        /// <summary>
        /// Passes the hDC unchanged, and passes the scale factor and status on by reference. Values
        /// the handler assigns to those two go back to the COM caller, and when no handler is set
        /// they return exactly as they came in.
        /// </summary>
        public void BeginhDCMainDisplay(int hDC, ref double actScaleFactor, ref int status)
        {
            if ((this.m_BeginhDCMainDisplayDelegate != null))
            {
                this.m_BeginhDCMainDisplayDelegate(hDC, ref actScaleFactor, ref status);
            }
            return;
        }
        
        /// <summary>
        /// Same by-ref passing as BeginhDCMainDisplay: scale factor and status are written back
        /// only if a handler is set and assigns them.
        /// </summary>
        public void EndhDCMainDisplay(int hDC, ref double actScaleFactor, ref int status)
        {
            if ((this.m_EndhDCMainDisplayDelegate != null))
            {
                this.m_EndhDCMainDisplayDelegate(hDC, ref actScaleFactor, ref status);
            }
            return;
        }
        
        /// <summary>
        /// Starts with all four delegates null and the cookie at 0. The add that creates the sink
        /// then sets one delegate and the cookie.
        /// </summary>
        internal ISEhDCDisplayEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_BeginDisplayDelegate = null;
            this.m_EndDisplayDelegate = null;
            this.m_BeginhDCMainDisplayDelegate = null;
            this.m_EndhDCMainDisplayDelegate = null;
        }
    }
    
    /// <summary>
    ///The EventProvider class allows a user to sink ISEhDCDisplayEvents events using the delegates associated with the event.
    ///</summary>
    internal sealed class ISEhDCDisplayEvents_EventProvider : SolidEdgeFramework.ISEhDCDisplayEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Kept so the display connection point can be found again after the last handler is
        /// removed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One entry per subscribed display handler, shared by all four display events. It is null
        /// when nothing is subscribed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// The display connection point. Add checks it for null to decide whether Init must run
        /// first.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the display event connection point and creates an empty sink list. It runs
        /// under the caller's lock.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            // Interface ID for the display events in its 16-byte form. It selects which connection
            // point FindConnectionPoint returns.
            System.Guid tmpGuid = new System.Guid(new byte[] { 225, 73, 24, 121, 170, 164, 209, 17, 174, 204, 8, 0, 54, 22, 206, 2 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Locks, runs Init when needed, advises a new sink for the BeginDisplay handler, then
        /// records its cookie and lists it.
        /// </summary>
        public void add_BeginDisplay(SolidEdgeFramework.ISEhDCDisplayEvents_BeginDisplayEventHandler handler)
        {
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper sinkHelper = new SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_BeginDisplayDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first sink with an equal BeginDisplay delegate and unadvises it by its
        /// cookie. It releases the connection point only when that sink was the last of any display
        /// event.
        /// </summary>
        public void remove_BeginDisplay(SolidEdgeFramework.ISEhDCDisplayEvents_BeginDisplayEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    // This count includes sinks for all four display events, so sinks for other
                    // events keep the connection point alive.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_BeginDisplayDelegate != null) 
                                    && sinkHelper.m_BeginDisplayDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Same flow as add_BeginDisplay, with the handler stored in the EndDisplay field of a new
        /// sink.
        /// </summary>
        public void add_EndDisplay(SolidEdgeFramework.ISEhDCDisplayEvents_EndDisplayEventHandler handler)
        {
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper sinkHelper = new SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_EndDisplayDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on the EndDisplay field. If no sink holds an equal delegate, the loop ends
        /// without any change.
        /// </summary>
        public void remove_EndDisplay(SolidEdgeFramework.ISEhDCDisplayEvents_EndDisplayEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_EndDisplayDelegate != null) 
                                    && sinkHelper.m_EndDisplayDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Advises a dedicated sink for the BeginhDCMainDisplay handler, whose by-ref arguments the
        /// sink passes through.
        /// </summary>
        public void add_BeginhDCMainDisplay(SolidEdgeFramework.ISEhDCDisplayEvents_BeginhDCMainDisplayEventHandler handler)
        {
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper sinkHelper = new SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_BeginhDCMainDisplayDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one sink matched on its BeginhDCMainDisplay delegate, following the same release
        /// rule when the list empties.
        /// </summary>
        public void remove_BeginhDCMainDisplay(SolidEdgeFramework.ISEhDCDisplayEvents_BeginhDCMainDisplayEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_BeginhDCMainDisplayDelegate != null) 
                                    && sinkHelper.m_BeginhDCMainDisplayDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Advises a dedicated sink for the EndhDCMainDisplay handler, in the same order as the
        /// other adds.
        /// </summary>
        public void add_EndhDCMainDisplay(SolidEdgeFramework.ISEhDCDisplayEvents_EndhDCMainDisplayEventHandler handler)
        {
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper sinkHelper = new SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_EndhDCMainDisplayDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one sink matched on its EndhDCMainDisplay delegate. A null list means there is
        /// nothing to remove.
        /// </summary>
        public void remove_EndhDCMainDisplay(SolidEdgeFramework.ISEhDCDisplayEvents_EndhDCMainDisplayEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.ISEhDCDisplayEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_EndhDCMainDisplayDelegate != null) 
                                    && sinkHelper.m_EndhDCMainDisplayDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: if only this sink was listed, count is 1, so the connection
                            // point is released and both fields are nulled.
                            if ((count > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Stores the wrapped display source. The cast throws if the object is not a connection
        /// point container.
        /// </summary>
        public ISEhDCDisplayEvents_EventProvider(object objToWrap)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(objToWrap));
        }
        
        /// <summary>
        /// Runs the shared teardown through Finalize and then calls GC.SuppressFinalize.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            // The selector casts each entry to the display sink type to read its cookie. The list
            // holds only that type.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEhDCDisplayEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }
    
    /// <summary>
    ///The class SinkHelper is a default implementation of ISEPartsListEvents interface.
    ///</summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class ISEPartsListEvents_SinkHelper : SolidEdgeFramework.ISEPartsListEvents
    {
        
        /// <summary>
        /// Set only by add_AfterUpdate. It is the only delegate this sink type carries, so every
        /// parts list sink forwards the event.
        /// </summary>
        public SolidEdgeFramework.ISEPartsListEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;
        
        /// <summary>
        /// The cookie from Advise, stored by add_AfterUpdate and read when the sink is unadvised.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Passes the object received from the COM source straight to the handler, without
        /// converting or checking it.
        /// </summary>
        public void AfterUpdate(object target)
        {
            if ((this.m_AfterUpdateDelegate != null))
            {
                this.m_AfterUpdateDelegate(target);
            }
            return;
        }
        
        /// <summary>
        /// Starts with no delegate and cookie 0. add_AfterUpdate fills in both right after Advise
        /// returns.
        /// </summary>
        internal ISEPartsListEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_AfterUpdateDelegate = null;
        }
    }
    
    /// <summary>
    ///The EventProvider class allows a user to sink ISEPartsListEvents events using the delegates associated with the event.
    ///</summary>
    internal sealed class ISEPartsListEvents_EventProvider : SolidEdgeFramework.ISEPartsListEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Kept so a later add can look the parts list connection point up again after a full
        /// release.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink per AfterUpdate subscription. It is null before the first add and after
        /// the last remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the parts list connection point and starts an empty list. It is reached only
        /// from add_AfterUpdate under the lock.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            // Interface ID for the parts list events in its 16-byte form.
            System.Guid tmpGuid = new System.Guid(new byte[] { 150, 54, 238, 33, 204, 91, 21, 72, 138, 64, 32, 158, 247, 211, 238, 228 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each call advises a separate sink. Two adds of one handler mean it runs twice per update
        /// until removed twice.
        /// </summary>
        public void add_AfterUpdate(SolidEdgeFramework.ISEPartsListEvents_AfterUpdateEventHandler handler)
        {
            int cookie;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                SolidEdgeFramework.ISEPartsListEvents_SinkHelper sinkHelper = new SolidEdgeFramework.ISEPartsListEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_AfterUpdateDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first sink whose delegate equals the handler and unadvises it. With a single
        /// event, count is simply the number of AfterUpdate subscriptions.
        /// </summary>
        public void remove_AfterUpdate(SolidEdgeFramework.ISEPartsListEvents_AfterUpdateEventHandler handler)
        {
            int index = 0;
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        SolidEdgeFramework.ISEPartsListEvents_SinkHelper sinkHelper = ((SolidEdgeFramework.ISEPartsListEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_AfterUpdateDelegate != null) 
                                    && sinkHelper.m_AfterUpdateDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: two subscriptions give count 2, so the first removal stops
                            // here and the second, seeing count 1, releases the connection point.
                            if ((count > 1))
                            {
                                break;
                            }
                            // Releases the connection point's runtime wrapper once no sinks
                            // remain. The fields are then nulled so the next add runs Init again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Stores the wrapped parts list source. The connection point is looked up only on the
        /// first add.
        /// </summary>
        public ISEPartsListEvents_EventProvider(object objToWrap)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(objToWrap));
        }
        
        /// <summary>
        /// Uses the same teardown as Finalize, then calls GC.SuppressFinalize on this provider.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }

        public void Finalize()
        {
            // Passes both fields by reference to the shared teardown, along with a selector that
            // reads each parts list sink's cookie.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEPartsListEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }
}
