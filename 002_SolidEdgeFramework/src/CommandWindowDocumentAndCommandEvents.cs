using System;
using System.Collections;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.InteropServices;
using System.Security.Permissions;

namespace SolidEdgeFramework
{
    #region Event sink helpers

    //============================================================================
    //  Internal helper classes for handling Connection Point advise/unadvise.
    // 
    //  The SinkHelper class 
    //      (a) holds the delegate for a particular event,
    //      (b) implements the dispatch interface that corresponds
    //          to the source interface, and 
    //      (c) maintains the dwCookie value.
    //
    //  The EventProvider class implements most of the logic.  It 
    //  maintains an array of SinkHelpers and an IConnectionPoint, and
    //  provides add_EventName/remove_EventName methods.
    // 



    //============================================================================
    //  ISECommandWindowEvents_EventProvider
    // 
    //  Private helper class for handling multiple event registration with a single
    //  connection point.  
    // 

    internal sealed class ISECommandWindowEvents_EventProvider : ISECommandWindowEvents_Event, IDisposable
    {
        //  Class variables
        IConnectionPointContainer m_ConnectionPointContainer;
        
        //  Array for holding the event SinkHelpers
        
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means no connection is open. Init sets this field and m_aEventSinkHelpers together,
        /// and the last removal clears both together, so they are either both null or both set.
        /// </summary>
        IConnectionPoint m_ConnectionPoint;


        //============================================================================
        // ISECommandWindowEvents_EventProvider member functions.

        //============================================================================
        // Constructor

        // Takes an RCW that's known to implement IConnectionPointContainer.

        public ISECommandWindowEvents_EventProvider(object RCW)
        {
            //  Cache the connection point container
            
            m_ConnectionPointContainer = (IConnectionPointContainer)RCW;
        }        

        //============================================================================
        // Private helper functions

        // Abstracts connecting to the right connection point.  Should only be called
        // from within a lock() block.
        
        private void Init()
        {
            // 
            // Find a connection point for the specified coclass and 
            // source interface iid.  In our case, we know there is only 
            // one source interface, so we don't bother doing a check.
            //
            const string iid_sISECommandWindowEvents = "8460FFD7-2A24-11D1-BA2E-080036230602";
            
            IConnectionPoint cp = null;
            Guid iid = new Guid(iid_sISECommandWindowEvents);
            // The point is looked up by the source interface IID. Through COM interop a failing
            // HRESULT surfaces as an exception. That leaves m_ConnectionPoint null, so the next
            // add runs Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, out cp);
            m_ConnectionPoint = cp;

            //
            // Create an array to hold all of the SinkHelpers that will be 
            // registered via advise.
            //
            m_aEventSinkHelpers = new ArrayList();
        }
        
        //============================================================================
        // Public functions:  add/remove delegates
        
        
        #region Functions for ISECommandWindowEvents


        //
        //  Add/remove delegates for WindowProc.
        //

        public void add_WindowProc(ISECommandWindowEvents_WindowProcEventHandler eventHandler)
        {
            // The lock makes the null check, Init, Advise and the list update one step. Two
            // threads adding at once cannot both run Init or lose a list entry. Removal takes the
            // same lock.
            lock(this)
            {
                //
                // Lazy initialization
                //
                if (m_ConnectionPoint == null)
                    Init();
                
                //
                // Every SinkHelper needs a new _ISECommandWindowEvents implementation because 
                // the SinkHelper contains the instance-specific delegate pointer.
                //
                ISECommandWindowEvents_SinkHelper eventSinkHelper = new ISECommandWindowEvents_SinkHelper();
                int cookie = 0;
                // Advise runs before the helper is stored, so if it throws, nothing is added and
                // no cookie is kept. Each add advises a new sink. Adding the same handler twice
                // makes two connections with two cookies, and it then takes two removes to drop
                // both.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                // The delegate is set only after Advise succeeds, and the new sink has no delegate
                // until then. A call arriving in between returns 0.
                eventSinkHelper.m_WindowProcDelegate = eventHandler;
                // List order is the order of adds. Removal scans from the front, so it finds the
                // earliest registration of a handler first.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Removes at most one registration per call. It does nothing if nothing was ever added, if
        /// everything has been removed (list is null), or if no entry matches.
        /// </summary>
        public void remove_WindowProc(ISECommandWindowEvents_WindowProcEventHandler eventHandler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // count is read before RemoveAt, so count == 1 below means the list has just
                    // become empty. Example: three helpers and a match at i = 1 leaves two, and
                    // the connection point stays. One helper and a match leaves zero, and the
                    // point is released.
                    int count = m_aEventSinkHelpers.Count;
                    for ( int i = 0 ; i < count ; ++i )
                    {
                        ISECommandWindowEvents_SinkHelper eventSinkHelper = (ISECommandWindowEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate equality compares target and method. A new delegate built from
                        // the same method and object matches the one that was added.
                        if (eventSinkHelper.m_WindowProcDelegate != null && eventSinkHelper.m_WindowProcDelegate.Equals(eventHandler))
                        {
                            // After RemoveAt, later indices shift down and count no longer matches
                            // the list. That is why the loop must stop right after the first
                            // match.
                            m_aEventSinkHelpers.RemoveAt(i);
                            // The cookie saved at add time identifies exactly this sink to the
                            // connection point.
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);

                            //
                            //  If there are no more event sinks, release
                            //  this ConnectionPoint.
                            //
                            
                            if (count == 1)
                            {
                                // After release, the next add finds m_ConnectionPoint null and
                                // runs Init again to look up a fresh connection point.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            //
                            //  Once we reach here, we no longer need
                            //  to iterate, so break out.
                            //
                            break;
                        }
                    }
                }
            }
        }

        
        #endregion Functions for ISECommandWindowEvents
        
        #region IDisposable Members
        
        /// <summary>
        /// Only finalization is suppressed here. Sinks still advised stay connected, and the
        /// connection point is not released by this call.
        /// </summary>
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }
        
        #endregion
        

    }


    //============================================================================
    //  ISEDocumentEvents_SinkHelper
    // 
    //  Implementation of the ISEDocumentEvents dispatch interface.

    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]

    public sealed class ISEDocumentEvents_SinkHelper : ISEDocumentEvents
    {  
        //============================================================================
        // ISEDocumentEvents_SinkHelper data members

        //
        // Member variables
        //

        public ISEDocumentEvents_BeforeCloseEventHandler m_BeforeCloseDelegate;
        
        /// <summary>
        /// Each helper has all four delegate fields, but the provider sets exactly one of them per
        /// registration. The other members then do nothing when called on that sink.
        /// </summary>
        public ISEDocumentEvents_BeforeSaveEventHandler m_BeforeSaveDelegate;
        
        public ISEDocumentEvents_AfterSaveEventHandler m_AfterSaveDelegate;
        
        public ISEDocumentEvents_SelectSetChangedEventHandler m_SelectSetChangedDelegate;
        
        /// <summary>
        /// Key from Advise for this sink, passed back to Unadvise on removal.
        /// </summary>
        public int m_dwCookie;

        //============================================================================
        // ISEDocumentEvents_SinkHelper member functions

        internal ISEDocumentEvents_SinkHelper()
        {
            // A helper starts with no delegate and cookie 0. The provider fills in the cookie and
            // one delegate after Advise succeeds.
            m_dwCookie = 0;
            m_BeforeCloseDelegate = null;
            m_BeforeSaveDelegate = null;
            m_AfterSaveDelegate = null;
            m_SelectSetChangedDelegate = null;
        }

        #region ISEDocumentEvents Members        

        //
        // ISEDocumentEvents implementation.
        // 
        public void BeforeClose()
        {
            // Every sink advised on this interface receives every event. Only the sink whose
            // BeforeClose delegate is set forwards it. With three handlers registered for
            // different events, each of the three sinks gets this call and two ignore it.
            if (m_BeforeCloseDelegate != null )
                m_BeforeCloseDelegate();          

        }

        public void BeforeSave()
        {
            if (m_BeforeSaveDelegate != null )
                m_BeforeSaveDelegate();          

        }

        public void AfterSave()
        {
            if (m_AfterSaveDelegate != null )
                m_AfterSaveDelegate();          

        }

        /// <summary>
        /// Selected is handed to the handler as received, with no check or conversion here.
        /// </summary>
        public void SelectSetChanged(object Selected)
        {
            if (m_SelectSetChangedDelegate != null )
                m_SelectSetChangedDelegate(Selected);          

        }
        #endregion
        
    }


    //============================================================================
    //  ISEDocumentEvents_EventProvider
    // 
    //  Private helper class for handling multiple event registration with a single
    //  connection point.  
    // 

    internal sealed class ISEDocumentEvents_EventProvider : ISEDocumentEvents_Event, IDisposable
    {
        //  Class variables
        IConnectionPointContainer m_ConnectionPointContainer;
        
        //  Array for holding the event SinkHelpers
        
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not connected. It is set with m_aEventSinkHelpers in Init and cleared with it
        /// on the last removal. One connection point serves all four events.
        /// </summary>
        IConnectionPoint m_ConnectionPoint;


        //============================================================================
        // ISEDocumentEvents_EventProvider member functions.

        //============================================================================
        // Constructor

        // Takes an RCW that's known to implement IConnectionPointContainer.

        public ISEDocumentEvents_EventProvider(object RCW)
        {
            //  Cache the connection point container
            
            m_ConnectionPointContainer = (IConnectionPointContainer)RCW;
        }        

        //============================================================================
        // Private helper functions

        // Abstracts connecting to the right connection point.  Should only be called
        // from within a lock() block.
        
        private void Init()
        {
            // 
            // Find a connection point for the specified coclass and 
            // source interface iid.  In our case, we know there is only 
            // one source interface, so we don't bother doing a check.
            //
            const string iid_sISEDocumentEvents = "0EA0D1F1-A199-11D1-AECC-08003616CE02";
            
            IConnectionPoint cp = null;
            Guid iid = new Guid(iid_sISEDocumentEvents);
            // Lookup is by the source interface IID. A failure surfaces as an exception and leaves
            // both fields null, so the next add retries Init.
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, out cp);
            m_ConnectionPoint = cp;

            //
            // Create an array to hold all of the SinkHelpers that will be 
            // registered via advise.
            //
            m_aEventSinkHelpers = new ArrayList();
        }
        
        //============================================================================
        // Public functions:  add/remove delegates
        
        
        #region Functions for ISEDocumentEvents


        //
        //  Add/remove delegates for BeforeClose.
        //

        public void add_BeforeClose(ISEDocumentEvents_BeforeCloseEventHandler eventHandler)
        {
            // The same lock guards all add and remove methods, because the four events share one
            // list and one connection point.
            lock(this)
            {
                //
                // Lazy initialization
                //
                if (m_ConnectionPoint == null)
                    Init();
                
                //
                // Every SinkHelper needs a new _ISEDocumentEvents implementation because 
                // the SinkHelper contains the instance-specific delegate pointer.
                //
                ISEDocumentEvents_SinkHelper eventSinkHelper = new ISEDocumentEvents_SinkHelper();
                int cookie = 0;
                // If Advise throws, the helper is never stored. Each add makes its own connection
                // and cookie, even for a handler already added.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                // Only the BeforeClose field is set, so this sink ignores the other three events.
                eventSinkHelper.m_BeforeCloseDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        public void remove_BeforeClose(ISEDocumentEvents_BeforeCloseEventHandler eventHandler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Captured before RemoveAt. count == 1 means the list is empty after removal.
                    // The list holds sinks for all four events, so the point is released only when
                    // none of any kind remain.
                    int count = m_aEventSinkHelpers.Count;
                    for ( int i = 0 ; i < count ; ++i )
                    {
                        ISEDocumentEvents_SinkHelper eventSinkHelper = (ISEDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only sinks whose BeforeClose field is set can match. Sinks registered
                        // for other events are skipped, even if they hold an equal delegate.
                        if (eventSinkHelper.m_BeforeCloseDelegate != null && eventSinkHelper.m_BeforeCloseDelegate.Equals(eventHandler))
                        {
                            // Indices shift after RemoveAt, so the loop has to stop at this match.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);

                            //
                            //  If there are no more event sinks, release
                            //  this ConnectionPoint.
                            //
                            
                            if (count == 1)
                            {
                                // The next add of any of the four events reopens the connection
                                // through Init.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            //
                            //  Once we reach here, we no longer need
                            //  to iterate, so break out.
                            //
                            break;
                        }
                    }
                }
            }
        }

        //
        //  Add/remove delegates for BeforeSave.
        //

        public void add_BeforeSave(ISEDocumentEvents_BeforeSaveEventHandler eventHandler)
        {
            // Same lock as the other add and remove methods on the shared list.
            lock(this)
            {
                //
                // Lazy initialization
                //
                if (m_ConnectionPoint == null)
                    Init();
                
                //
                // Every SinkHelper needs a new _ISEDocumentEvents implementation because 
                // the SinkHelper contains the instance-specific delegate pointer.
                //
                ISEDocumentEvents_SinkHelper eventSinkHelper = new ISEDocumentEvents_SinkHelper();
                int cookie = 0;
                // Advise comes first so a failed registration leaves the list unchanged.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                // Only BeforeSave is forwarded by this sink.
                eventSinkHelper.m_BeforeSaveDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        public void remove_BeforeSave(ISEDocumentEvents_BeforeSaveEventHandler eventHandler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Read before RemoveAt. A value of 1 means this removal empties the list for
                    // all events.
                    int count = m_aEventSinkHelpers.Count;
                    for ( int i = 0 ; i < count ; ++i )
                    {
                        ISEDocumentEvents_SinkHelper eventSinkHelper = (ISEDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Matches only sinks registered for BeforeSave.
                        if (eventSinkHelper.m_BeforeSaveDelegate != null && eventSinkHelper.m_BeforeSaveDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);

                            //
                            //  If there are no more event sinks, release
                            //  this ConnectionPoint.
                            //
                            
                            if (count == 1)
                            {
                                // Released only when no sink for any event remains. The next add
                                // calls Init again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            //
                            //  Once we reach here, we no longer need
                            //  to iterate, so break out.
                            //
                            break;
                        }
                    }
                }
            }
        }

        //
        //  Add/remove delegates for AfterSave.
        //

        public void add_AfterSave(ISEDocumentEvents_AfterSaveEventHandler eventHandler)
        {
            // Same lock as the other add and remove methods.
            lock(this)
            {
                //
                // Lazy initialization
                //
                if (m_ConnectionPoint == null)
                    Init();
                
                //
                // Every SinkHelper needs a new _ISEDocumentEvents implementation because 
                // the SinkHelper contains the instance-specific delegate pointer.
                //
                ISEDocumentEvents_SinkHelper eventSinkHelper = new ISEDocumentEvents_SinkHelper();
                int cookie = 0;
                // A failed Advise leaves the list unchanged.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                // Only AfterSave is forwarded by this sink.
                eventSinkHelper.m_AfterSaveDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        public void remove_AfterSave(ISEDocumentEvents_AfterSaveEventHandler eventHandler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Read before RemoveAt. A value of 1 means this removal empties the list.
                    int count = m_aEventSinkHelpers.Count;
                    for ( int i = 0 ; i < count ; ++i )
                    {
                        ISEDocumentEvents_SinkHelper eventSinkHelper = (ISEDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Matches only sinks registered for AfterSave, and only the first equal
                        // delegate.
                        if (eventSinkHelper.m_AfterSaveDelegate != null && eventSinkHelper.m_AfterSaveDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);

                            //
                            //  If there are no more event sinks, release
                            //  this ConnectionPoint.
                            //
                            
                            if (count == 1)
                            {
                                // The next add reopens the connection through Init.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            //
                            //  Once we reach here, we no longer need
                            //  to iterate, so break out.
                            //
                            break;
                        }
                    }
                }
            }
        }

        //
        //  Add/remove delegates for SelectSetChanged.
        //

        public void add_SelectSetChanged(ISEDocumentEvents_SelectSetChangedEventHandler eventHandler)
        {
            // Same lock as the other add and remove methods.
            lock(this)
            {
                //
                // Lazy initialization
                //
                if (m_ConnectionPoint == null)
                    Init();
                
                //
                // Every SinkHelper needs a new _ISEDocumentEvents implementation because 
                // the SinkHelper contains the instance-specific delegate pointer.
                //
                ISEDocumentEvents_SinkHelper eventSinkHelper = new ISEDocumentEvents_SinkHelper();
                int cookie = 0;
                // A failed Advise leaves the list unchanged.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                // Only SelectSetChanged is forwarded by this sink.
                eventSinkHelper.m_SelectSetChangedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        public void remove_SelectSetChanged(ISEDocumentEvents_SelectSetChangedEventHandler eventHandler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Read before RemoveAt. A value of 1 means this removal empties the list.
                    int count = m_aEventSinkHelpers.Count;
                    for ( int i = 0 ; i < count ; ++i )
                    {
                        ISEDocumentEvents_SinkHelper eventSinkHelper = (ISEDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Matches only sinks registered for SelectSetChanged, and only the first
                        // equal delegate.
                        if (eventSinkHelper.m_SelectSetChangedDelegate != null && eventSinkHelper.m_SelectSetChangedDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);

                            //
                            //  If there are no more event sinks, release
                            //  this ConnectionPoint.
                            //
                            
                            if (count == 1)
                            {
                                // The next add reopens the connection through Init.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            //
                            //  Once we reach here, we no longer need
                            //  to iterate, so break out.
                            //
                            break;
                        }
                    }
                }
            }
        }

        
        #endregion Functions for ISEDocumentEvents
        
        #region IDisposable Members
        
        /// <summary>
        /// Only finalization is suppressed. Advised sinks and the connection point are left as they
        /// are.
        /// </summary>
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }
        
        #endregion
        

    }


    //============================================================================
    //  DISEDocumentEvents_SinkHelper
    // 
    //  Implementation of the DISEDocumentEvents dispatch interface.

    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]

    public sealed class DISEDocumentEvents_SinkHelper : DISEDocumentEvents
    {  
        //============================================================================
        // DISEDocumentEvents_SinkHelper data members

        //
        // Member variables
        //

        public DISEDocumentEvents_BeforeCloseEventHandler m_BeforeCloseDelegate;
        
        /// <summary>
        /// As with the other helper, exactly one delegate field is set per registration. Unset
        /// members do nothing.
        /// </summary>
        public DISEDocumentEvents_BeforeSaveEventHandler m_BeforeSaveDelegate;
        
        public DISEDocumentEvents_AfterSaveEventHandler m_AfterSaveDelegate;
        
        public DISEDocumentEvents_SelectSetChangedEventHandler m_SelectSetChangedDelegate;
        
        /// <summary>
        /// Key from Advise, handed back to Unadvise on removal.
        /// </summary>
        public int m_dwCookie;

        //============================================================================
        // DISEDocumentEvents_SinkHelper member functions

        internal DISEDocumentEvents_SinkHelper()
        {
            // Starts with no delegate and cookie 0 until the provider registers it.
            m_dwCookie = 0;
            m_BeforeCloseDelegate = null;
            m_BeforeSaveDelegate = null;
            m_AfterSaveDelegate = null;
            m_SelectSetChangedDelegate = null;
        }

        #region DISEDocumentEvents Members        

        //
        // DISEDocumentEvents implementation.
        // 
        public void BeforeClose()
        {
            // Every advised sink receives every event. Only the sink with this field set forwards
            // it.
            if (m_BeforeCloseDelegate != null )
                m_BeforeCloseDelegate();          

        }

        public void BeforeSave()
        {
            if (m_BeforeSaveDelegate != null )
                m_BeforeSaveDelegate();          

        }

        public void AfterSave()
        {
            if (m_AfterSaveDelegate != null )
                m_AfterSaveDelegate();          

        }

        /// <summary>
        /// Selected is passed through unchanged.
        /// </summary>
        public void SelectSetChanged(object Selected)
        {
            if (m_SelectSetChangedDelegate != null )
                m_SelectSetChangedDelegate(Selected);          

        }
        #endregion
        
    }


    //============================================================================
    //  DISEDocumentEvents_EventProvider
    // 
    //  Private helper class for handling multiple event registration with a single
    //  connection point.  
    // 

    internal sealed class DISEDocumentEvents_EventProvider : DISEDocumentEvents_Event, IDisposable
    {
        //  Class variables
        IConnectionPointContainer m_ConnectionPointContainer;
        
        //  Array for holding the event SinkHelpers
        
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not connected. It is paired with m_aEventSinkHelpers as in the other
        /// providers, and one point serves all four events.
        /// </summary>
        IConnectionPoint m_ConnectionPoint;


        //============================================================================
        // DISEDocumentEvents_EventProvider member functions.

        //============================================================================
        // Constructor

        // Takes an RCW that's known to implement IConnectionPointContainer.

        public DISEDocumentEvents_EventProvider(object RCW)
        {
            //  Cache the connection point container
            
            m_ConnectionPointContainer = (IConnectionPointContainer)RCW;
        }        

        //============================================================================
        // Private helper functions

        // Abstracts connecting to the right connection point.  Should only be called
        // from within a lock() block.
        
        private void Init()
        {
            // 
            // Find a connection point for the specified coclass and 
            // source interface iid.  In our case, we know there is only 
            // one source interface, so we don't bother doing a check.
            //
            const string iid_sDISEDocumentEvents = "0EA0D1F2-A199-11D1-AECC-08003616CE02";
            
            IConnectionPoint cp = null;
            Guid iid = new Guid(iid_sDISEDocumentEvents);
            // Lookup is by this interface's own IID. A failure leaves both fields null, so the
            // next add retries.
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, out cp);
            m_ConnectionPoint = cp;

            //
            // Create an array to hold all of the SinkHelpers that will be 
            // registered via advise.
            //
            m_aEventSinkHelpers = new ArrayList();
        }
        
        //============================================================================
        // Public functions:  add/remove delegates
        
        
        #region Functions for DISEDocumentEvents


        //
        //  Add/remove delegates for BeforeClose.
        //

        public void add_BeforeClose(DISEDocumentEvents_BeforeCloseEventHandler eventHandler)
        {
            // One lock guards the shared list and connection point for all four events.
            lock(this)
            {
                //
                // Lazy initialization
                //
                if (m_ConnectionPoint == null)
                    Init();
                
                //
                // Every SinkHelper needs a new _DISEDocumentEvents implementation because 
                // the SinkHelper contains the instance-specific delegate pointer.
                //
                DISEDocumentEvents_SinkHelper eventSinkHelper = new DISEDocumentEvents_SinkHelper();
                int cookie = 0;
                // Advise before storing, so a failed registration adds nothing. Each add gets its
                // own cookie.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                // Only BeforeClose is forwarded by this sink.
                eventSinkHelper.m_BeforeCloseDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        public void remove_BeforeClose(DISEDocumentEvents_BeforeCloseEventHandler eventHandler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Read before RemoveAt. A value of 1 means the list is empty after this
                    // removal.
                    int count = m_aEventSinkHelpers.Count;
                    for ( int i = 0 ; i < count ; ++i )
                    {
                        DISEDocumentEvents_SinkHelper eventSinkHelper = (DISEDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only sinks registered for BeforeClose can match.
                        if (eventSinkHelper.m_BeforeCloseDelegate != null && eventSinkHelper.m_BeforeCloseDelegate.Equals(eventHandler))
                        {
                            // Indices shift here, which is why the loop stops after this match.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);

                            //
                            //  If there are no more event sinks, release
                            //  this ConnectionPoint.
                            //
                            
                            if (count == 1)
                            {
                                // Released only when no sink for any event remains. The next add
                                // runs Init again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            //
                            //  Once we reach here, we no longer need
                            //  to iterate, so break out.
                            //
                            break;
                        }
                    }
                }
            }
        }

        //
        //  Add/remove delegates for BeforeSave.
        //

        public void add_BeforeSave(DISEDocumentEvents_BeforeSaveEventHandler eventHandler)
        {
            // Same lock as the other add and remove methods.
            lock(this)
            {
                //
                // Lazy initialization
                //
                if (m_ConnectionPoint == null)
                    Init();
                
                //
                // Every SinkHelper needs a new _DISEDocumentEvents implementation because 
                // the SinkHelper contains the instance-specific delegate pointer.
                //
                DISEDocumentEvents_SinkHelper eventSinkHelper = new DISEDocumentEvents_SinkHelper();
                int cookie = 0;
                // A failed Advise leaves the list unchanged.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                // Only BeforeSave is forwarded by this sink.
                eventSinkHelper.m_BeforeSaveDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        public void remove_BeforeSave(DISEDocumentEvents_BeforeSaveEventHandler eventHandler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Read before RemoveAt. A value of 1 means this removal empties the list.
                    int count = m_aEventSinkHelpers.Count;
                    for ( int i = 0 ; i < count ; ++i )
                    {
                        DISEDocumentEvents_SinkHelper eventSinkHelper = (DISEDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Matches only sinks registered for BeforeSave.
                        if (eventSinkHelper.m_BeforeSaveDelegate != null && eventSinkHelper.m_BeforeSaveDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);

                            //
                            //  If there are no more event sinks, release
                            //  this ConnectionPoint.
                            //
                            
                            if (count == 1)
                            {
                                // The next add reopens the connection through Init.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            //
                            //  Once we reach here, we no longer need
                            //  to iterate, so break out.
                            //
                            break;
                        }
                    }
                }
            }
        }

        //
        //  Add/remove delegates for AfterSave.
        //

        public void add_AfterSave(DISEDocumentEvents_AfterSaveEventHandler eventHandler)
        {
            // Same lock as the other add and remove methods.
            lock(this)
            {
                //
                // Lazy initialization
                //
                if (m_ConnectionPoint == null)
                    Init();
                
                //
                // Every SinkHelper needs a new _DISEDocumentEvents implementation because 
                // the SinkHelper contains the instance-specific delegate pointer.
                //
                DISEDocumentEvents_SinkHelper eventSinkHelper = new DISEDocumentEvents_SinkHelper();
                int cookie = 0;
                // A failed Advise leaves the list unchanged.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                // Only AfterSave is forwarded by this sink.
                eventSinkHelper.m_AfterSaveDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        public void remove_AfterSave(DISEDocumentEvents_AfterSaveEventHandler eventHandler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Read before RemoveAt. A value of 1 means this removal empties the list.
                    int count = m_aEventSinkHelpers.Count;
                    for ( int i = 0 ; i < count ; ++i )
                    {
                        DISEDocumentEvents_SinkHelper eventSinkHelper = (DISEDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Matches only sinks registered for AfterSave.
                        if (eventSinkHelper.m_AfterSaveDelegate != null && eventSinkHelper.m_AfterSaveDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);

                            //
                            //  If there are no more event sinks, release
                            //  this ConnectionPoint.
                            //
                            
                            if (count == 1)
                            {
                                // The next add reopens the connection through Init.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            //
                            //  Once we reach here, we no longer need
                            //  to iterate, so break out.
                            //
                            break;
                        }
                    }
                }
            }
        }

        //
        //  Add/remove delegates for SelectSetChanged.
        //

        public void add_SelectSetChanged(DISEDocumentEvents_SelectSetChangedEventHandler eventHandler)
        {
            // Same lock as the other add and remove methods.
            lock(this)
            {
                //
                // Lazy initialization
                //
                if (m_ConnectionPoint == null)
                    Init();
                
                //
                // Every SinkHelper needs a new _DISEDocumentEvents implementation because 
                // the SinkHelper contains the instance-specific delegate pointer.
                //
                DISEDocumentEvents_SinkHelper eventSinkHelper = new DISEDocumentEvents_SinkHelper();
                int cookie = 0;
                // A failed Advise leaves the list unchanged.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                // Only SelectSetChanged is forwarded by this sink.
                eventSinkHelper.m_SelectSetChangedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        public void remove_SelectSetChanged(DISEDocumentEvents_SelectSetChangedEventHandler eventHandler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Read before RemoveAt. A value of 1 means this removal empties the list.
                    int count = m_aEventSinkHelpers.Count;
                    for ( int i = 0 ; i < count ; ++i )
                    {
                        DISEDocumentEvents_SinkHelper eventSinkHelper = (DISEDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Matches only sinks registered for SelectSetChanged.
                        if (eventSinkHelper.m_SelectSetChangedDelegate != null && eventSinkHelper.m_SelectSetChangedDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);

                            //
                            //  If there are no more event sinks, release
                            //  this ConnectionPoint.
                            //
                            
                            if (count == 1)
                            {
                                // The next add reopens the connection through Init.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }

                            //
                            //  Once we reach here, we no longer need
                            //  to iterate, so break out.
                            //
                            break;
                        }
                    }
                }
            }
        }

        
        #endregion Functions for DISEDocumentEvents
        
        #region IDisposable Members
        
        /// <summary>
        /// Only finalization is suppressed. Advised sinks and the connection point are left as they
        /// are.
        /// </summary>
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }
        
        #endregion
        

    }


    //============================================================================
    //  DISECommandEvents_SinkHelper
    // 
    //  Implementation of the DISECommandEvents dispatch interface.

    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]

    public sealed class DISECommandEvents_SinkHelper : DISECommandEvents
    {  
        //============================================================================
        // DISECommandEvents_SinkHelper data members

        //
        // Member variables
        //

        public DISECommandEvents_ActivateEventHandler m_ActivateDelegate;
        
        public DISECommandEvents_DeactivateEventHandler m_DeactivateDelegate;
        
        public DISECommandEvents_TerminateEventHandler m_TerminateDelegate;
        
        public DISECommandEvents_IdleEventHandler m_IdleDelegate;
        
        public DISECommandEvents_KeyDownEventHandler m_KeyDownDelegate;
        
        public DISECommandEvents_KeyPressEventHandler m_KeyPressDelegate;
        
        public DISECommandEvents_KeyUpEventHandler m_KeyUpDelegate;
        
        /// <summary>
        /// Key from Advise for this sink. It stays 0 until someone registers the helper and stores
        /// the value.
        /// </summary>
        public int m_dwCookie;

        //============================================================================
        // DISECommandEvents_SinkHelper member functions

        internal DISECommandEvents_SinkHelper()
        {
            // Starts with no delegates. Each unset member does nothing when the sink is called.
            m_dwCookie = 0;
            m_ActivateDelegate = null;
            m_DeactivateDelegate = null;
            m_TerminateDelegate = null;
            m_IdleDelegate = null;
            m_KeyDownDelegate = null;
            m_KeyPressDelegate = null;
            m_KeyUpDelegate = null;
        }

        #region DISECommandEvents Members        

        //
        // DISECommandEvents implementation.
        // 
        public void Activate()
        {
            // Every member checks its own field, so a helper with one delegate set ignores the
            // other six events.
            if (m_ActivateDelegate != null )
                m_ActivateDelegate();          

        }

        public void Deactivate()
        {
            if (m_DeactivateDelegate != null )
                m_DeactivateDelegate();          

        }

        public void Terminate()
        {
            if (m_TerminateDelegate != null )
                m_TerminateDelegate();          

        }

        /// <summary>
        /// updateStatusBar is by reference, so a value the handler writes goes back to the caller.
        /// With no handler it is left as received.
        /// </summary>
        public void Idle(int action, ref bool updateStatusBar)
        {
            if (m_IdleDelegate != null )
                m_IdleDelegate(action,ref updateStatusBar);          

        }

        /// <summary>
        /// keyCode is by reference and may be changed by the handler before it returns. shift is
        /// passed by value.
        /// </summary>
        public void KeyDown(ref short keyCode, short shift)
        {
            if (m_KeyDownDelegate != null )
                m_KeyDownDelegate(ref keyCode,shift);          

        }

        /// <summary>
        /// keyAscii is by reference, so the handler's value goes back to the caller.
        /// </summary>
        public void KeyPress(ref short keyAscii)
        {
            if (m_KeyPressDelegate != null )
                m_KeyPressDelegate(ref keyAscii);          

        }

        /// <summary>
        /// As with KeyDown, keyCode is by reference and shift by value.
        /// </summary>
        public void KeyUp(ref short keyCode, short shift)
        {
            if (m_KeyUpDelegate != null )
                m_KeyUpDelegate(ref keyCode,shift);          

        }
        #endregion
        
    }

    #endregion
}
