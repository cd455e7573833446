/*
 * Bridges COM connection-point events from the host application to .NET delegates, and declares
 * the COM dispatch interfaces and the enum used for add-ins and keyboard accelerators. Each event
 * provider wraps an object that must support IConnectionPointContainer. On the first handler it
 * adds, Init looks up one connection point and creates the list of sink helpers. Each add creates
 * a new sink helper, advises it on that connection point and keeps the cookie it gets back. Each
 * remove unadvises the matching helper, and after the last one is removed it releases the
 * connection point, so a later add starts again from Init. The interfaces carry only COM interop
 * metadata, and the runtime supplies their implementations when they are called on COM objects.
 */
namespace SolidEdgeFramework {
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System;
    
    
    /// <summary>
    /// Sink object handed to IConnectionPoint.Advise; the COM source calls its ISEAddInEvents
    /// methods, and each method forwards to one stored delegate. Each instance is created by a
    /// single add_ method and has only that method's delegate set, so the other two methods on that
    /// instance do nothing when called.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class ISEAddInEvents_SinkHelper : SolidEdgeFramework.ISEAddInEvents {
        
        /// <summary>
        /// Set only by add_OnCommand; a null value makes OnCommand a no-op. remove_OnCommand finds
        /// this helper by comparing this field with Delegate.Equals.
        /// </summary>
        public SolidEdgeFramework.ISEAddInEvents_OnCommandEventHandler m_OnCommandDelegate;
        
        /// <summary>
        /// Set only by add_OnCommandHelp; it stays null on helpers created for the other two
        /// events.
        /// </summary>
        public SolidEdgeFramework.ISEAddInEvents_OnCommandHelpEventHandler m_OnCommandHelpDelegate;
        
        /// <summary>
        /// Set only by add_OnCommandUpdateUI; its handler must assign the string argument, because
        /// the call passes it as out.
        /// </summary>
        public SolidEdgeFramework.ISEAddInEvents_OnCommandUpdateUIEventHandler m_OnCommandUpdateUIDelegate;
        
        /// <summary>
        /// Cookie returned by Advise for this helper. It is 0 until the provider assigns it right
        /// after advising, and remove_ passes it to Unadvise to detach exactly this sink.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Forwards the command notification to the stored handler, or does nothing when this
        /// helper was registered for a different event.
        /// </summary>
        public void OnCommand(int a) {
            if (this.m_OnCommandDelegate != null) {
                this.m_OnCommandDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Passes the three ints through unchanged; on a helper without this delegate the call is
        /// silently ignored.
        /// </summary>
        public void OnCommandHelp(int a, int b, int c) {
            if (this.m_OnCommandHelpDelegate != null) {
                this.m_OnCommandHelpDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Parameters b and d travel by ref both ways, and c arrives by ref but goes to the handler
        /// as out, so the handler must give it a value. When no handler is set, all three ref
        /// values go back to the caller exactly as they came in.
        /// </summary>
        public void OnCommandUpdateUI(int a, ref int b, ref string c, ref int d) {
            if (this.m_OnCommandUpdateUIDelegate != null) {
                this.m_OnCommandUpdateUIDelegate(a, ref b, out c, ref d);
                return;
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can create helpers; the event providers do so
        /// once per added handler. All fields start at their empty values until the provider fills
        /// in the cookie and one delegate.
        /// </summary>
        internal ISEAddInEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OnCommandDelegate = null;
            this.m_OnCommandHelpDelegate = null;
            this.m_OnCommandUpdateUIDelegate = null;
        }
    }
    
    internal sealed partial class ISEAddInEvents_EventProvider : SolidEdgeFramework.ISEAddInEvents_Event, System.IDisposable {
        
        /// <summary>
        /// The COM object given to the constructor, viewed as IConnectionPointContainer; Init asks
        /// it for the connection point each time the provider goes from no handlers to one.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One ISEAddInEvents_SinkHelper per added handler, in the order they were added. It is
        /// null before the first add and again after the last remove, always in step with
        /// m_ConnectionPoint.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Connection point that every helper is advised on. When null, the next add_ calls Init
        /// first.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point for the event interface identified by the GUID below and
        /// starts an empty helper list. The add_ methods call it only while m_ConnectionPoint is
        /// null, inside their lock.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            // Interface ID of the outgoing event interface, built from its 16 raw bytes in
            // System.Guid byte order.
            System.Guid connectionPointGuid = new System.Guid(new byte[] {
                        68,
                        146,
                        83,
                        15,
                        22,
                        72,
                        210,
                        17,
                        181,
                        172,
                        8,
                        0,
                        54,
                        232,
                        184,
                        2});
            // The ComTypes declaration returns no HRESULT, so a failed lookup surfaces as an
            // exception. In that case this method stops before the fields below are set.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref connectionPointGuid, out tempConnectionPoint);
            this.m_ConnectionPoint = tempConnectionPoint;
            // A fresh list is made on each Init because the last remove set it to null.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Subscribes one OnCommand handler with its own COM sink. Adding the same delegate twice
        /// creates two helpers with two cookies, and it then needs two removes.
        /// </summary>
        public void add_OnCommand(SolidEdgeFramework.ISEAddInEvents_OnCommandEventHandler a) {
            // Locks on the provider itself, so adds and removes for all three events on the same
            // provider run one at a time and the list and connection point change together.
            lock(this) {
                SolidEdgeFramework.ISEAddInEvents_SinkHelper tempSinkHelper;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // Each handler gets its own sink rather than sharing one, which lets remove_
                // unadvise exactly one handler by its cookie.
                tempSinkHelper = new SolidEdgeFramework.ISEAddInEvents_SinkHelper();
                int tempCookie;
                // Advise is called before the delegate is stored. If it throws, the helper is
                // never added to the list and no handler is registered.
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnCommandDelegate = a;
                // Adding to the list only after a successful Advise keeps every listed helper
                // matched to a live cookie.
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Unsubscribes the first helper, in add order, whose OnCommand delegate equals the
        /// argument. A delegate never added, or any call made before the first add, changes
        /// nothing.
        /// </summary>
        public void remove_OnCommand(SolidEdgeFramework.ISEAddInEvents_OnCommandEventHandler a) {
            lock(this) {
                SolidEdgeFramework.ISEAddInEvents_SinkHelper tempISEAddInEvents_SinkHelper;
                int tempCount;
                // A null list means nothing is advised, either before any add or after the last
                // remove.
                if ((this.m_aEventSinkHelpers != null)) {
                    // The count is read before RemoveAt. A count of 1 therefore means the helper
                    // being removed was the last one. Example: with helpers A, B and C, removing B
                    // sees a count of 3, removes index 1 and keeps the connection; removing a lone
                    // A sees 1 and tears down.
                    tempCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (; (i < tempCount); i = (i + 1)) {
                        tempISEAddInEvents_SinkHelper = ((SolidEdgeFramework.ISEAddInEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Helpers created for other events have a null delegate in this field and
                        // are skipped. Delegate.Equals matches on the same target and method, so a
                        // newly made delegate for the same instance method still matches.
                        if (((tempISEAddInEvents_SinkHelper.m_OnCommandDelegate != null) 
                                    && ((tempISEAddInEvents_SinkHelper.m_OnCommandDelegate.Equals(a) == true) && true))) {
                            // The helper is removed from the list before Unadvise. If Unadvise
                            // throws, the list no longer holds a helper whose cookie is stale.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Detaches only this helper's sink; the other helpers stay advised
                            // with their own cookies.
                            this.m_ConnectionPoint.Unadvise(tempISEAddInEvents_SinkHelper.m_dwCookie);
                            // When the helper just removed was the only one, the provider releases
                            // its reference to the connection point and clears both fields, so the
                            // next add goes through Init again.
                            if ((tempCount <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Stops after the first match, which also keeps the loop from using
                            // the count read before RemoveAt to index past the shortened list.
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Same flow as add_OnCommand: it creates a new helper with only m_OnCommandHelpDelegate
        /// set and advises it on the shared connection point.
        /// </summary>
        public void add_OnCommandHelp(SolidEdgeFramework.ISEAddInEvents_OnCommandHelpEventHandler a) {
            lock(this) {
                SolidEdgeFramework.ISEAddInEvents_SinkHelper tempSinkHelper;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new SolidEdgeFramework.ISEAddInEvents_SinkHelper();
                int tempCookie;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnCommandHelpDelegate = a;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Same search-and-unadvise flow as remove_OnCommand, matching on m_OnCommandHelpDelegate.
        /// A removal for this event can also be the one that releases the connection point, if no
        /// other event's helper remains.
        /// </summary>
        public void remove_OnCommandHelp(SolidEdgeFramework.ISEAddInEvents_OnCommandHelpEventHandler a) {
            lock(this) {
                SolidEdgeFramework.ISEAddInEvents_SinkHelper tempISEAddInEvents_SinkHelper;
                int tempCount;
                if ((this.m_aEventSinkHelpers != null)) {
                    tempCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (; (i < tempCount); i = (i + 1)) {
                        tempISEAddInEvents_SinkHelper = ((SolidEdgeFramework.ISEAddInEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tempISEAddInEvents_SinkHelper.m_OnCommandHelpDelegate != null) 
                                    && ((tempISEAddInEvents_SinkHelper.m_OnCommandHelpDelegate.Equals(a) == true) && true))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tempISEAddInEvents_SinkHelper.m_dwCookie);
                            if ((tempCount <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Creates a separate sink whose only handler is for OnCommandUpdateUI, with its own Advise
        /// cookie.
        /// </summary>
        public void add_OnCommandUpdateUI(SolidEdgeFramework.ISEAddInEvents_OnCommandUpdateUIEventHandler a) {
            lock(this) {
                SolidEdgeFramework.ISEAddInEvents_SinkHelper tempSinkHelper;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new SolidEdgeFramework.ISEAddInEvents_SinkHelper();
                int tempCookie;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnCommandUpdateUIDelegate = a;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Matches on m_OnCommandUpdateUIDelegate, then applies the same last-helper teardown as
        /// the other remove_ methods, since all three events share one helper list.
        /// </summary>
        public void remove_OnCommandUpdateUI(SolidEdgeFramework.ISEAddInEvents_OnCommandUpdateUIEventHandler a) {
            lock(this) {
                SolidEdgeFramework.ISEAddInEvents_SinkHelper tempISEAddInEvents_SinkHelper;
                int tempCount;
                if ((this.m_aEventSinkHelpers != null)) {
                    tempCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (; (i < tempCount); i = (i + 1)) {
                        tempISEAddInEvents_SinkHelper = ((SolidEdgeFramework.ISEAddInEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tempISEAddInEvents_SinkHelper.m_OnCommandUpdateUIDelegate != null) 
                                    && ((tempISEAddInEvents_SinkHelper.m_OnCommandUpdateUIDelegate.Equals(a) == true) && true))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tempISEAddInEvents_SinkHelper.m_dwCookie);
                            if ((tempCount <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// The cast runs at construction time; an object that does not support
        /// IConnectionPointContainer throws InvalidCastException here, not on the first add. No
        /// connection point is looked up until a handler is added.
        /// </summary>
        public ISEAddInEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Runs the same teardown as Finalize, then asks the runtime not to run a finalizer for
        /// this object afterwards.
        /// </summary>
        public void Dispose() {
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Hands the connection point, the helper list and a way to read each helper's cookie to
        /// EventProviderFinalizer.UnadviseAll. Both fields are passed by ref, so that helper can
        /// change the provider's own fields.
        /// </summary>
        public void Finalize()
        {
            // The lambda casts each list item back to ISEAddInEvents_SinkHelper, so the list must
            // hold only that type; the add_ methods only ever add that type.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEAddInEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }
    
    /// <summary>
    /// Sink for ISEECEvents, built like ISEAddInEvents_SinkHelper. Each instance forwards exactly
    /// one of the two event methods to a delegate, and the method it was not made for is a no-op.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class ISEECEvents_SinkHelper : SolidEdgeFramework.ISEECEvents {
        
        /// <summary>
        /// Set only by add_SEEC_IsPreCPDEventSupported; the handler receives the bool as out and
        /// must assign it.
        /// </summary>
        public SolidEdgeFramework.ISEECEvents_SEEC_IsPreCPDEventSupportedEventHandler m_SEEC_IsPreCPDEventSupportedDelegate;
        
        /// <summary>
        /// Set only by add_SEEC_BeforeCPDDisplay; it is null on helpers made for the other event.
        /// </summary>
        public SolidEdgeFramework.ISEECEvents_SEEC_BeforeCPDDisplayEventHandler m_SEEC_BeforeCPDDisplayDelegate;
        
        /// <summary>
        /// Cookie from Advise, used by the matching remove_ to Unadvise just this sink; it is 0
        /// until assigned.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The bool arrives by ref but is passed to the handler as out, so a set handler always
        /// decides the value. Without a handler, the caller's value goes back unchanged.
        /// </summary>
        public void SEEC_IsPreCPDEventSupported(ref bool a) {
            if (this.m_SEEC_IsPreCPDEventSupportedDelegate != null) {
                this.m_SEEC_IsPreCPDEventSupportedDelegate(out a);
                return;
            }
        }
        
        /// <summary>
        /// Passes the object and the mode value through to the handler unchanged.
        /// </summary>
        public void SEEC_BeforeCPDDisplay(object a, SolidEdgeFramework.eCPDMode b) {
            if (this.m_SEEC_BeforeCPDDisplayDelegate != null) {
                this.m_SEEC_BeforeCPDDisplayDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Starts with no cookie and no delegates; the provider sets both right after creating it.
        /// </summary>
        internal ISEECEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_SEEC_IsPreCPDEventSupportedDelegate = null;
            this.m_SEEC_BeforeCPDDisplayDelegate = null;
        }
    }
    
    internal sealed partial class ISEECEvents_EventProvider : SolidEdgeFramework.ISEECEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Container object from the constructor, queried by Init for the ISEECEvents connection
        /// point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Helpers for both ISEECEvents events in one list; it is null while no handler is
        /// registered.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Shared connection point; null means the next add_ must run Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Same lazy setup as the add-in provider's Init, for the other event interface; callers
        /// invoke it under the provider lock only when m_ConnectionPoint is null.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            // Interface ID of the ISEECEvents outgoing interface as 16 bytes in System.Guid order.
            System.Guid connectionPointGuid = new System.Guid(new byte[] {
                        190,
                        81,
                        219,
                        164,
                        135,
                        17,
                        52,
                        76,
                        169,
                        59,
                        217,
                        195,
                        118,
                        246,
                        165,
                        190});
            // Lookup happens on the first add, not in the constructor, so a container that lacks
            // this connection point fails only when a handler is first added.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref connectionPointGuid, out tempConnectionPoint);
            this.m_ConnectionPoint = tempConnectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Registers one handler through a new helper and its own Advise cookie. Each add is
        /// independent, so registering the same delegate twice fires it twice.
        /// </summary>
        public void add_SEEC_IsPreCPDEventSupported(SolidEdgeFramework.ISEECEvents_SEEC_IsPreCPDEventSupportedEventHandler a) {
            lock(this) {
                SolidEdgeFramework.ISEECEvents_SinkHelper tempSinkHelper;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new SolidEdgeFramework.ISEECEvents_SinkHelper();
                int tempCookie;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_SEEC_IsPreCPDEventSupportedDelegate = a;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the earliest matching helper for this event and unadvises it. It does nothing if
        /// no handler is registered or none matches.
        /// </summary>
        public void remove_SEEC_IsPreCPDEventSupported(SolidEdgeFramework.ISEECEvents_SEEC_IsPreCPDEventSupportedEventHandler a) {
            lock(this) {
                SolidEdgeFramework.ISEECEvents_SinkHelper tempISEECEvents_SinkHelper;
                int tempCount;
                if ((this.m_aEventSinkHelpers != null)) {
                    tempCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (; (i < tempCount); i = (i + 1)) {
                        tempISEECEvents_SinkHelper = ((SolidEdgeFramework.ISEECEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tempISEECEvents_SinkHelper.m_SEEC_IsPreCPDEventSupportedDelegate != null) 
                                    && ((tempISEECEvents_SinkHelper.m_SEEC_IsPreCPDEventSupportedDelegate.Equals(a) == true) && true))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tempISEECEvents_SinkHelper.m_dwCookie);
                            // The count was taken before RemoveAt, so 1 means the list is now
                            // empty. The connection point is then released and both fields are
                            // nulled so a later add re-runs Init.
                            if ((tempCount <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Adds a BeforeCPDDisplay handler through its own sink; it shares the connection point and
        /// helper list with the other event.
        /// </summary>
        public void add_SEEC_BeforeCPDDisplay(SolidEdgeFramework.ISEECEvents_SEEC_BeforeCPDDisplayEventHandler a) {
            lock(this) {
                SolidEdgeFramework.ISEECEvents_SinkHelper tempSinkHelper;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tempSinkHelper = new SolidEdgeFramework.ISEECEvents_SinkHelper();
                int tempCookie;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_SEEC_BeforeCPDDisplayDelegate = a;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Matches on m_SEEC_BeforeCPDDisplayDelegate with Delegate.Equals. Removing the last
        /// helper of either event tears down the shared connection point.
        /// </summary>
        public void remove_SEEC_BeforeCPDDisplay(SolidEdgeFramework.ISEECEvents_SEEC_BeforeCPDDisplayEventHandler a) {
            lock(this) {
                SolidEdgeFramework.ISEECEvents_SinkHelper tempISEECEvents_SinkHelper;
                int tempCount;
                if ((this.m_aEventSinkHelpers != null)) {
                    tempCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (; (i < tempCount); i = (i + 1)) {
                        tempISEECEvents_SinkHelper = ((SolidEdgeFramework.ISEECEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((tempISEECEvents_SinkHelper.m_SEEC_BeforeCPDDisplayDelegate != null) 
                                    && ((tempISEECEvents_SinkHelper.m_SEEC_BeforeCPDDisplayDelegate.Equals(a) == true) && true))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(tempISEECEvents_SinkHelper.m_dwCookie);
                            if ((tempCount <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Stores the container cast to IConnectionPointContainer; the cast throws
        /// InvalidCastException at once if the object lacks that interface.
        /// </summary>
        public ISEECEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Same teardown as Finalize, followed by suppressing finalization of this object.
        /// </summary>
        public void Dispose() {
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Delegates teardown to EventProviderFinalizer.UnadviseAll. The lambda reads the cookie
        /// from each ISEECEvents_SinkHelper, and the fields are passed by ref so the helper can
        /// update them.
        /// </summary>
        public void Finalize()
        {
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEECEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }
    
    /// <summary>
    /// Dispatch interface for one collection of key bindings. DefaultMember makes Item the indexer,
    /// and IEnumerable lets foreach walk it through GetEnumerator.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.GuidAttribute("56271F1E-7387-46C1-A78D-0CA381997917")]
    [System.Reflection.DefaultMemberAttribute("Item")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface Accelerator : System.Collections.IEnumerable {
        
        /// <summary>
        /// Number of bindings in the collection, read through dispatch ID 5.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        int Count {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(5)]
            get;
        }
        
        /// <summary>
        /// Marshalled as IDispatch, so callers get a late-bound object and must cast it to the
        /// interface they expect.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        object Parent {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(4)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
        }
        
        /// <summary>
        /// Dispatch ID 0 is the COM default member. Index is marshalled as a VARIANT, so it can
        /// carry whatever index types the COM object accepts.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        SolidEdgeFramework.KeyBinding Item([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Dispatch ID -4 is the standard enumerator member. The custom marshaler turns the
        /// returned COM enumerator into a .NET IEnumerator, which is what foreach uses.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted | System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cus" +
            "tomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Reports which AcceleratorTypeConstants value this collection belongs to.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        SolidEdgeFramework.AcceleratorTypeConstants Type {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(15)]
            get;
        }
        
        /// <summary>
        /// Takes no arguments and returns nothing; any failure surfaces as an exception from the
        /// interop call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        void Reset();
        
        /// <summary>
        /// Takes a single int key code; BuildKeyCode returns a value of that same int form.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        void Remove([System.Runtime.InteropServices.InAttribute()] int KeyCode);
        
        /// <summary>
        /// Returns the KeyBinding object that COM hands back for the command ID and key code pair.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        SolidEdgeFramework.KeyBinding Add([System.Runtime.InteropServices.InAttribute()] int CommandID, [System.Runtime.InteropServices.InAttribute()] int KeyCode);
        
        /// <summary>
        /// Looks up a binding by its int key code rather than by collection index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        SolidEdgeFramework.KeyBinding KeyBinding([System.Runtime.InteropServices.InAttribute()] int KeyCode);
        
        /// <summary>
        /// Combines a modifier and a key into one int, the form taken by the KeyCode parameters of
        /// Add, Remove and KeyBinding.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        int BuildKeyCode([System.Runtime.InteropServices.InAttribute()] int KeyModifier, [System.Runtime.InteropServices.InAttribute()] int Key);
    }
    
    /// <summary>
    /// Kinds of accelerator table, numbered from 1 to 7. There is no member for 0, so
    /// default(AcceleratorTypeConstants) has no name.
    /// </summary>
    public enum AcceleratorTypeConstants {
        
        /// <summary>
        /// The first member is 1, so an uninitialized field of this type does not equal any named
        /// value.
        /// </summary>
        seExecutable = 1,
        
        seEmbeded = 2,
        
        seServerInPlace = 3,
        
        seContainerInPlace = 4,
        
        seMainFrame = 5,
        
        seServerInPlaceLink = 6,
        
        seContainerInPlaceLink = 7,
    }
    
    /// <summary>
    /// Dispatch collection of Accelerator objects, indexed through Item and enumerable with foreach
    /// like Accelerator itself.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.GuidAttribute("E0FEC934-E01F-47C1-8B08-DAE756CB973F")]
    [System.Reflection.DefaultMemberAttribute("Item")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface Accelerators : System.Collections.IEnumerable {
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        int Count {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(5)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        object Parent {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(4)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
        }
        
        /// <summary>
        /// Returns an Accelerator, the next level down, whose own Item returns KeyBinding objects.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        SolidEdgeFramework.Accelerator Item([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Same enumerator marshalling as Accelerator.GetEnumerator; foreach over this yields the
        /// items as plain objects to be cast to Accelerator.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted | System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cus" +
            "tomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Dispatch interface for one add-in object held by the host. FNonExtensible marks its member
    /// set as fixed, so calls go only to the dispatch IDs declared here.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.GuidAttribute("A50D497D-288A-11D2-B586-080036E8B802")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface AddIn {
        
        /// <summary>
        /// Marshalled as IDispatch and typed as object, so callers cast it to the application
        /// interface they need.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        object Application {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
        }
        
        /// <summary>
        /// Marshalled as IUnknown. An object given to ISEAddInEvents_EventProvider must support
        /// IConnectionPointContainer, or that constructor's cast throws.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(268632066)]
        object AddInEvents {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(268632066)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
            get;
        }
        
        /// <summary>
        /// Read-write flag through dispatch ID 2; the setter takes its value in only.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        bool Connect {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(2)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(2)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        /// Read-write string marshalled as a BSTR in both directions.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        string Description {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(3)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(3)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Read-only string, marshalled as a BSTR, with no setter on this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        string GUID {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(4)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Read-write int through dispatch ID 5.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        int GuiVersion {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(5)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(5)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        /// Read-write object marshalled as IDispatch both ways, so any value assigned must be
        /// exposable as IDispatch.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        object Object {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(6)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(6)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            set;
        }
        
        /// <summary>
        /// Read-only BSTR string through dispatch ID 7.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        string ProgID {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(7)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Read-write bool through dispatch ID 8.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        bool Visible {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(8)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(8)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        /// Registers add-in information in one call. CommandNames is passed in only, while
        /// CommandIDs is marked In and Out, so the array reference may come back holding values
        /// written by the COM side. NumberOfCommands is passed separately from the arrays' own
        /// lengths.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void SetAddInInfo([System.Runtime.InteropServices.InAttribute()] int InstanceHandle, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string EnvironmentCatID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CategoryName, [System.Runtime.InteropServices.InAttribute()] int IDColorBitmapMedium, [System.Runtime.InteropServices.InAttribute()] int IDColorBitmapLarge, [System.Runtime.InteropServices.InAttribute()] int IDMonochromeBitmapMedium, [System.Runtime.InteropServices.InAttribute()] int IDMonochromeBitmapLarge, [System.Runtime.InteropServices.InAttribute()] int NumberOfCommands, [System.Runtime.InteropServices.InAttribute()] ref System.Array CommandNames, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.Array CommandIDs);
        
        /// <summary>
        /// Takes two BSTR strings and an int command ID and returns an int from the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        int AddCommand([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string EnvironmentCatID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CommandName, [System.Runtime.InteropServices.InAttribute()] int CommandID);
        
        /// <summary>
        /// Returns the CommandBarButton created for the given command bar name and command ID.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        SolidEdgeFramework.CommandBarButton AddCommandBarButton([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string EnvironmentCatID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CommandBarName, [System.Runtime.InteropServices.InAttribute()] int CommandID);
    }
}
