/*
 * Connects .NET delegates to events that a COM object raises through its connection points: three
 * divide-part events, one window-procedure event and six file-dialog events, plus a sink class for
 * four display events. Each event provider looks up one connection point on its container the
 * first time a handler is added. Every added handler then gets its own sink helper object, which
 * is advised separately and keeps the cookie Advise returns. When the COM source calls a sink
 * method, the sink passes the arguments to its delegate field if that field is set, and otherwise
 * does nothing. Removing the last sink in a provider releases the connection point, so a later add
 * looks it up again; Dispose hands the remaining sinks to a shared unadvise routine.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace SolidEdgeFramework
{

    /// <summary>
    /// Handler shape for the created event; the document arrives marshaled as a COM interface
    /// pointer.
    /// </summary>
    [ComVisible(true)]
    public delegate void ISEDividePartEvents_AfterDividePartDocumentCreatedEventHandler(
        [MarshalAs(UnmanagedType.Interface), In] Document DividePartDoc);

    /// <summary>
    /// Both paths are marshaled from BSTRs into .NET strings, with NewPath first and OldPath
    /// second; a handler must keep that order because both have the same type.
    /// </summary>
    [ComVisible(true)]
    public delegate void ISEDividePartEvents_AfterDividePartDocumentRenamedEventHandler(
        [MarshalAs(UnmanagedType.Interface), In] Document DividePartDoc,
        [MarshalAs(UnmanagedType.BStr), In] string NewPath,
        [MarshalAs(UnmanagedType.BStr), In] string OldPath);

    /// <summary>
    /// The document and its path reach the handler before the deletion proceeds; the path is
    /// marshaled from a BSTR.
    /// </summary>
    [ComVisible(true)]
    public delegate void ISEDividePartEvents_BeforeDividePartDocumentDeletedEventHandler(
        [MarshalAs(UnmanagedType.Interface), In] Document DividePartDoc,
        [MarshalAs(UnmanagedType.BStr), In] string Path);

    /// <summary>
    /// Each argument is marshaled as an unsigned 32-bit value into a signed int, so the bit pattern
    /// is kept but values at or above 2^31 read as negative; for example 0x80000000 reaches the
    /// handler as -2147483648.
    /// </summary>
    [ComVisible(true)]
    public delegate void DISEApplicationWindowEvents_WindowProcEventHandler(
        [In, MarshalAs(UnmanagedType.U4)] int hWnd,
        [In, MarshalAs(UnmanagedType.U4)] int Msg,
        [In, MarshalAs(UnmanagedType.U4)] int wParam,
        [In, MarshalAs(UnmanagedType.U4)] int lParam);

    /// <summary>
    /// Both parameters are out, so a handler must assign FolderPath and Template. The sink helper
    /// passes its ref arguments here, so whatever the handler assigns is what goes back to the COM
    /// caller.
    /// </summary>
    [ComVisible(true)]
    public delegate void DISEFileUIEvents_OnFileOpenUIEventHandler(
        [MarshalAs(UnmanagedType.BStr)] out string FolderPath,
        [MarshalAs(UnmanagedType.BStr)] out string Template);

    /// <summary>
    /// Same out pattern as the open delegate, with PathName as the second value that the handler
    /// must assign and that is returned to the caller.
    /// </summary>
    [ComVisible(true)]
    public delegate void DISEFileUIEvents_OnFileSaveAsUIEventHandler(
        [MarshalAs(UnmanagedType.BStr)] out string FolderPath,
        [MarshalAs(UnmanagedType.BStr)] out string PathName);

    /// <summary>
    /// Same shape as the open delegate; only the sink field and event it is stored under differ.
    /// </summary>
    [ComVisible(true)]
    public delegate void DISEFileUIEvents_OnFileNewUIEventHandler(
        [MarshalAs(UnmanagedType.BStr)] out string FolderPath,
        [MarshalAs(UnmanagedType.BStr)] out string Template);

    /// <summary>
    /// The two paths are out and must be assigned. Resolution, ColorDepth and ImageQuality are ref:
    /// the handler sees the caller's current values and may keep them or overwrite them.
    /// </summary>
    [ComVisible(true)]
    public delegate void DISEFileUIEvents_OnFileSaveAsImageUIEventHandler(
        [MarshalAs(UnmanagedType.BStr)] out string FolderPath,
        [MarshalAs(UnmanagedType.BStr)] out string PathName,
        ref int Resolution,
        ref int ColorDepth,
        ref SeImageQualityType ImageQuality);

    /// <summary>
    /// Two out strings that the sink returns to the COM caller through its own ref parameters.
    /// </summary>
    [ComVisible(true)]
    public delegate void DISEFileUIEvents_OnPlacePartUIEventHandler(
        [MarshalAs(UnmanagedType.BStr)] out string FolderPath,
        [MarshalAs(UnmanagedType.BStr)] out string PathName);

    /// <summary>
    /// Three out strings; a handler must assign FolderPath, Template and PathName before returning.
    /// </summary>
    [ComVisible(true)]
    public delegate void DISEFileUIEvents_OnCreateInPlacePartUIEventHandler(
        [MarshalAs(UnmanagedType.BStr)] out string FolderPath,
        [MarshalAs(UnmanagedType.BStr)] out string Template,
        [MarshalAs(UnmanagedType.BStr)] out string PathName);

    internal sealed partial class ISEDividePartEvents_EventProvider : ISEDividePartEvents_Event, IDisposable
    {
        /// <summary>
        /// Set only by the constructor; Init queries it for the one connection point this provider
        /// uses.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink per added handler across all three divide-part events; it is null before
        /// the first add and again after the last remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until the first add and again after the last sink is removed; the add methods test
        /// this field to decide whether Init must run.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Reached only from the add methods, under the instance lock, and only while the
        /// connection point is null; it replaces both the connection point and the sink list.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // These bytes form the interface ID of the outgoing interface whose connection point
            // is requested; Advise on that point queries each sink for the interface, which the
            // sink helper provides by implementing ISEDividePartEvents.
            Guid riid = new Guid(new byte[16]
            {
                133,
                138,
                165,
                3,
                251,
                156,
                211,
                17,
                163,
                240,
                0,
                4,
                172,
                150,
                154,
                93
            });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            // A new, empty list is created on every Init; this is consistent because Init only
            // runs when no sinks are being tracked.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each call advises a new sink, so adding the same handler twice makes two COM
        /// connections, and that handler runs twice for every event.
        /// </summary>
        public void add_AfterDividePartDocumentCreated(ISEDividePartEvents_AfterDividePartDocumentCreatedEventHandler handler)
        {
            // Every add and remove here locks on the provider instance itself, so changes to the
            // sink list and to the connection point happen as one step.
            Monitor.Enter(this);
            try
            {
                // True both on the very first add and on an add after the last remove cleared the
                // fields.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISEDividePartEvents_SinkHelper sinkHelper = new ISEDividePartEvents_SinkHelper();
                int pdwCookie = 0;
                // Advise runs before the delegate is stored; an event that arrives in that gap
                // finds a null delegate field and the sink ignores it.
                this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                // The cookie is the only handle that remove and Finalize have for ending this
                // particular connection.
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_AfterDividePartDocumentCreatedDelegate = handler;
                // The sink is listed only after Advise returns; if Advise throws, nothing is added
                // and the lock is still released by the finally block.
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes at most one registration: the first sink whose created-event delegate equals
        /// handler under Delegate.Equals. A handler that was added twice therefore needs two
        /// removes.
        /// </summary>
        public void remove_AfterDividePartDocumentCreated(ISEDividePartEvents_AfterDividePartDocumentCreatedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Null when nothing was ever added or the last sink has already been removed;
                // removal then changes nothing.
                if (this.m_aEventSinkHelpers != null)
                {
                    // count is read once, before any RemoveAt; the loop stops right after a
                    // removal, so this value only serves to tell whether the removed sink was the
                    // last one.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 >= count)
                    {
                        return;
                    }
                    do
                    {
                        // The list mixes sinks for all three events; sinks registered for the
                        // renamed or deleted events have a null created delegate and are passed
                        // over.
                        ISEDividePartEvents_SinkHelper sinkHelper =
                            (ISEDividePartEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if (sinkHelper.m_AfterDividePartDocumentCreatedDelegate != null &&
                            sinkHelper.m_AfterDividePartDocumentCreatedDelegate.Equals(handler))
                        {
                            // The sink leaves the list and is unadvised by its own cookie, so the
                            // COM source stops calling it.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count above 1 means other sinks remain, of any event. For example,
                            // with one created and one renamed handler, removing the created one
                            // sees count 2 and keeps the connection point.
                            if (count > 1)
                            {
                                break;
                            }
                            // Reached only when the removed sink was the sole entry: the
                            // connection point's runtime wrapper is released and both fields are
                            // nulled, so the next add runs Init again.
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                        // No match at this index; if the loop runs out without a match, neither
                        // the list nor the connection changes.
                        ++index;
                    } while (index < count);
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Same registration steps as the created event, except that the handler goes into the
        /// sink's renamed field and the sink's other delegate fields stay null.
        /// </summary>
        public void add_AfterDividePartDocumentRenamed(ISEDividePartEvents_AfterDividePartDocumentRenamedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISEDividePartEvents_SinkHelper sinkHelper = new ISEDividePartEvents_SinkHelper();
                int pdwCookie = 0;
                // This Advise is separate from the ones made for the created or deleted events,
                // even though all of them use the same connection point.
                this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_AfterDividePartDocumentRenamedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Same removal steps as the created event, but matched on the renamed delegate field;
        /// sinks for the other two events are never removed here.
        /// </summary>
        public void remove_AfterDividePartDocumentRenamed(ISEDividePartEvents_AfterDividePartDocumentRenamedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 >= count)
                    {
                        return;
                    }
                    do
                    {
                        ISEDividePartEvents_SinkHelper sinkHelper =
                            (ISEDividePartEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if (sinkHelper.m_AfterDividePartDocumentRenamedDelegate != null &&
                            sinkHelper.m_AfterDividePartDocumentRenamedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: with three renamed handlers registered, count is 3, so
                            // removing one keeps the connection; only a removal that starts from
                            // count 1 releases it.
                            if (count > 1)
                            {
                                break;
                            }
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                        ++index;
                    } while (index < count);
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// The sink gets the handler in its before-deleted field; because each add makes its own
        /// Advise, the order of adds decides nothing about which event fires first.
        /// </summary>
        public void add_BeforeDividePartDocumentDeleted(ISEDividePartEvents_BeforeDividePartDocumentDeletedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ISEDividePartEvents_SinkHelper sinkHelper = new ISEDividePartEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                // Only this field is set, so this sink reacts only to the deletion callback.
                sinkHelper.m_BeforeDividePartDocumentDeletedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Matches on the before-deleted delegate field only, and uses the same last-sink rule to
        /// release the connection point.
        /// </summary>
        public void remove_BeforeDividePartDocumentDeleted(ISEDividePartEvents_BeforeDividePartDocumentDeletedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 >= count)
                    {
                        return;
                    }
                    do
                    {
                        ISEDividePartEvents_SinkHelper sinkHelper =
                            (ISEDividePartEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if (sinkHelper.m_BeforeDividePartDocumentDeletedDelegate != null &&
                            sinkHelper.m_BeforeDividePartDocumentDeletedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count > 1)
                            {
                                break;
                            }
                            // The connection point is released here only after its final sink has
                            // been unadvised.
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                        ++index;
                    } while (index < count);
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The cast throws InvalidCastException when the object does not support
        /// IConnectionPointContainer, so an unsuitable source fails at construction. No connection
        /// point is looked up until the first add.
        /// </summary>
        public ISEDividePartEvents_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
        }

        /// <summary>
        /// Runs the unadvise routine directly, then tells the garbage collector that this instance
        /// needs no finalization.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Passes the connection point and the sink list by reference so the shared routine can
        /// change both fields, along with a selector that casts each list entry to this provider's
        /// sink type and reads its cookie.
        /// </summary>
        public void Finalize()
        {
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEDividePartEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    /// <summary>
    /// Receives the COM source's calls for the divide-part interface and forwards each one to its
    /// delegate field. ClassInterfaceType.None makes COM see only the implemented interface, and
    /// FHidden flags the type as hidden in the type library.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ISEDividePartEvents_SinkHelper : ISEDividePartEvents
    {
        /// <summary>
        /// Set by the created-event add method; each provider add fills exactly one delegate field
        /// per sink.
        /// </summary>
        public ISEDividePartEvents_AfterDividePartDocumentCreatedEventHandler
            m_AfterDividePartDocumentCreatedDelegate;

        public ISEDividePartEvents_AfterDividePartDocumentRenamedEventHandler
            m_AfterDividePartDocumentRenamedDelegate;

        public ISEDividePartEvents_BeforeDividePartDocumentDeletedEventHandler
            m_BeforeDividePartDocumentDeletedDelegate;

        /// <summary>
        /// The Advise cookie; it stays 0 until the provider stores the real value right after
        /// Advise.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Without a delegate the call returns with no effect, which is the normal case for sinks
        /// registered for the renamed or deleted events.
        /// </summary>
        public void AfterDividePartDocumentCreated([MarshalAs(UnmanagedType.Interface), In] Document DividePartDoc)
        {
            if (this.m_AfterDividePartDocumentCreatedDelegate != null)
            {
                this.m_AfterDividePartDocumentCreatedDelegate(DividePartDoc);
                return;
            }
        }

        /// <summary>
        /// Forwards the document and both paths in the same order the COM source supplied them.
        /// </summary>
        public void AfterDividePartDocumentRenamed([MarshalAs(UnmanagedType.Interface), In] Document DividePartDoc,
            [MarshalAs(UnmanagedType.BStr), In] string NewPath, [MarshalAs(UnmanagedType.BStr), In] string OldPath)
        {
            if (this.m_AfterDividePartDocumentRenamedDelegate != null)
            {
                this.m_AfterDividePartDocumentRenamedDelegate(DividePartDoc, NewPath, OldPath);
                return;
            }
        }

        /// <summary>
        /// Forwards the document and the path that the deletion concerns; it does nothing when this
        /// sink was registered for another event.
        /// </summary>
        public void BeforeDividePartDocumentDeleted([MarshalAs(UnmanagedType.Interface), In] Document DividePartDoc,
            [MarshalAs(UnmanagedType.BStr), In] string Path)
        {
            if (this.m_BeforeDividePartDocumentDeletedDelegate != null)
            {
                this.m_BeforeDividePartDocumentDeletedDelegate(DividePartDoc, Path);
                return;
            }
        }

        /// <summary>
        /// Only this assembly can construct sinks; every field starts cleared, and the provider
        /// fills in the cookie and one delegate after Advise.
        /// </summary>
        internal ISEDividePartEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_AfterDividePartDocumentCreatedDelegate = null;
            this.m_AfterDividePartDocumentRenamedDelegate = null;
            this.m_BeforeDividePartDocumentDeletedDelegate = null;
        }
    }

    /// <summary>
    /// Sink for the window-procedure interface; it has one delegate field, so every sink its
    /// provider creates serves that event.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class DISEApplicationWindowEvents_SinkHelper : DISEApplicationWindowEvents
    {
        public DISEApplicationWindowEvents_WindowProcEventHandler m_WindowProcDelegate;

        public int m_dwCookie;

        /// <summary>
        /// The four values pass straight through with the unsigned-to-signed reading described on
        /// the delegate.
        /// </summary>
        public void WindowProc([In, MarshalAs(UnmanagedType.U4)] int hWnd, [In, MarshalAs(UnmanagedType.U4)] int Msg,
            [In, MarshalAs(UnmanagedType.U4)] int wParam, [In, MarshalAs(UnmanagedType.U4)] int lParam)
        {
            if (this.m_WindowProcDelegate != null)
            {
                this.m_WindowProcDelegate(hWnd, Msg, wParam, lParam);
                return;
            }
        }

        /// <summary>
        /// Cookie 0 and a null delegate until the provider's add method fills both.
        /// </summary>
        internal DISEApplicationWindowEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_WindowProcDelegate = null;
        }
    }

    internal sealed partial class DISEApplicationWindowEvents_EventProvider : DISEApplicationWindowEvents_Event, IDisposable
    {
        /// <summary>
        /// Set by the constructor and queried by Init for the window-event connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds only window-procedure sinks; it is null before the first add and after the last
        /// remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until the first add; a null value makes the add method run Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Replaces the connection point and the list; it runs only when no sinks are tracked.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // These bytes form the interface ID that FindConnectionPoint receives; the sink helper
            // implements DISEApplicationWindowEvents so that Advise can query it for that
            // interface.
            Guid riid = new Guid(new byte[16]
            {
                125,
                95,
                4,
                37,
                92,
                150,
                209,
                17,
                186,
                144,
                8,
                0,
                54,
                35,
                6,
                2
            });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each handler gets its own sink and Advise; registering one delegate twice makes it run
        /// twice per window message.
        /// </summary>
        public void add_WindowProc(DISEApplicationWindowEvents_WindowProcEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DISEApplicationWindowEvents_SinkHelper sinkHelper = new DISEApplicationWindowEvents_SinkHelper();
                int pdwCookie = 0;
                // The delegate is stored only after Advise returns, so a message that arrives in
                // between is dropped by the sink's null check.
                this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_WindowProcDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes the first sink whose delegate equals handler; since this provider has one event,
        /// count above 1 simply means other window handlers remain.
        /// </summary>
        public void remove_WindowProc(DISEApplicationWindowEvents_WindowProcEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 >= count)
                    {
                        return;
                    }
                    do
                    {
                        DISEApplicationWindowEvents_SinkHelper sinkHelper =
                            (DISEApplicationWindowEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Delegate.Equals compares target and method, so a lambda created again
                        // from the same source code may not match the one that was added.
                        if (sinkHelper.m_WindowProcDelegate != null &&
                            sinkHelper.m_WindowProcDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: two handlers registered gives count 2, so removing one
                            // leaves the connection open; removing the second starts from count 1
                            // and releases it.
                            if (count > 1)
                            {
                                break;
                            }
                            // Releases the runtime wrapper and clears both fields so that a later
                            // add starts over with Init.
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                        ++index;
                    } while (index < count);
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Fails with InvalidCastException if the object lacks IConnectionPointContainer; nothing
        /// is advised yet.
        /// </summary>
        public DISEApplicationWindowEvents_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
        }

        /// <summary>
        /// Runs the shared unadvise routine and then suppresses finalization of this instance.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// The selector reads each window sink's cookie, which the shared routine can use for every
        /// remaining sink.
        /// </summary>
        public void Finalize()
        {
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((DISEApplicationWindowEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    /// <summary>
    /// Sink for the file-dialog interface: the COM methods receive ref BSTR strings, which are
    /// handed to out delegates so that a handler's values return to the caller.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class DISEFileUIEvents_SinkHelper : DISEFileUIEvents
    {
        /// <summary>
        /// At most one of these six fields is set per sink by the provider's add methods.
        /// </summary>
        public DISEFileUIEvents_OnFileOpenUIEventHandler m_OnFileOpenUIDelegate;

        public DISEFileUIEvents_OnFileSaveAsUIEventHandler m_OnFileSaveAsUIDelegate;

        public DISEFileUIEvents_OnFileNewUIEventHandler m_OnFileNewUIDelegate;

        public DISEFileUIEvents_OnFileSaveAsImageUIEventHandler m_OnFileSaveAsImageUIDelegate;

        public DISEFileUIEvents_OnPlacePartUIEventHandler m_OnPlacePartUIDelegate;

        public DISEFileUIEvents_OnCreateInPlacePartUIEventHandler m_OnCreateInPlacePartUIDelegate;

        /// <summary>
        /// Advise cookie; 0 until stored.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// When a delegate is set, it must assign both out values, and those replace the caller's
        /// strings; when none is set, FolderPath and Template go back to the caller unchanged.
        /// </summary>
        public void OnFileOpenUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath,
            [MarshalAs(UnmanagedType.BStr)] ref string Template)
        {
            if (this.m_OnFileOpenUIDelegate != null)
            {
                this.m_OnFileOpenUIDelegate(out FolderPath, out Template);
                return;
            }
        }

        /// <summary>
        /// Same pass-back rule: the handler's FolderPath and PathName replace what the caller
        /// passed in.
        /// </summary>
        public void OnFileSaveAsUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath,
            [MarshalAs(UnmanagedType.BStr)] ref string PathName)
        {
            if (this.m_OnFileSaveAsUIDelegate != null)
            {
                this.m_OnFileSaveAsUIDelegate(out FolderPath, out PathName);
                return;
            }
        }

        /// <summary>
        /// Forwards to the new-file delegate; with none set, the caller's strings are left as they
        /// were.
        /// </summary>
        public void OnFileNewUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath,
            [MarshalAs(UnmanagedType.BStr)] ref string Template)
        {
            if (this.m_OnFileNewUIDelegate != null)
            {
                this.m_OnFileNewUIDelegate(out FolderPath, out Template);
                return;
            }
        }

        /// <summary>
        /// The paths are overwritten by the handler; Resolution, ColorDepth and ImageQuality arrive
        /// with the caller's values and keep them unless the handler changes them.
        /// </summary>
        public void OnFileSaveAsImageUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath,
            [MarshalAs(UnmanagedType.BStr)] ref string PathName, ref int Resolution, ref int ColorDepth,
            ref SeImageQualityType ImageQuality)
        {
            if (this.m_OnFileSaveAsImageUIDelegate != null)
            {
                this.m_OnFileSaveAsImageUIDelegate(out FolderPath, out PathName, ref Resolution, ref ColorDepth,
                    ref ImageQuality);
                return;
            }
        }

        /// <summary>
        /// With no delegate set, the caller's FolderPath and PathName come back untouched.
        /// </summary>
        public void OnPlacePartUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath,
            [MarshalAs(UnmanagedType.BStr)] ref string PathName)
        {
            if (this.m_OnPlacePartUIDelegate != null)
            {
                this.m_OnPlacePartUIDelegate(out FolderPath, out PathName);
                return;
            }
        }

        /// <summary>
        /// All three strings become out arguments, so a set delegate determines every value the
        /// caller gets back.
        /// </summary>
        public void OnCreateInPlacePartUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath,
            [MarshalAs(UnmanagedType.BStr)] ref string Template, [MarshalAs(UnmanagedType.BStr)] ref string PathName)
        {
            if (this.m_OnCreateInPlacePartUIDelegate != null)
            {
                this.m_OnCreateInPlacePartUIDelegate(out FolderPath, out Template, out PathName);
                return;
            }
        }

        /// <summary>
        /// Starts with all six delegates null and cookie 0; the provider fills the cookie and a
        /// single delegate.
        /// </summary>
        internal DISEFileUIEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnFileOpenUIDelegate = null;
            this.m_OnFileSaveAsUIDelegate = null;
            this.m_OnFileNewUIDelegate = null;
            this.m_OnFileSaveAsImageUIDelegate = null;
            this.m_OnPlacePartUIDelegate = null;
            this.m_OnCreateInPlacePartUIDelegate = null;
        }
    }

    internal sealed partial class DISEFileUIEvents_EventProvider : DISEFileUIEvents_Event, IDisposable
    {
        /// <summary>
        /// Set by the constructor; Init uses it to find the file-dialog connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Shared by all six file-dialog events; the connection point is only released once every
        /// one of their sinks is gone.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null before the first add and after the last remove, which makes the next add run Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Replaces the connection point and the list; it runs only when neither is in use.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // These bytes form the interface ID passed to FindConnectionPoint; the sinks implement
            // DISEFileUIEvents so that Advise can query them for it.
            Guid riid = new Guid(new byte[16]
            {
                162,
                103,
                198,
                236,
                170,
                164,
                209,
                17,
                174,
                204,
                8,
                0,
                54,
                22,
                206,
                2
            });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Creates and advises a sink that holds only the open-dialog delegate; adding the same
        /// handler twice gives two connections.
        /// </summary>
        public void add_OnFileOpenUI(DISEFileUIEvents_OnFileOpenUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DISEFileUIEvents_SinkHelper sinkHelper = new DISEFileUIEvents_SinkHelper();
                int pdwCookie = 0;
                // Advise comes before the delegate is stored; a callback in that gap leaves the
                // caller's strings unchanged.
                this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnFileOpenUIDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes only the first sink whose open-dialog delegate equals handler; sinks for the
        /// other five events are skipped.
        /// </summary>
        public void remove_OnFileOpenUI(DISEFileUIEvents_OnFileOpenUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 >= count)
                    {
                        return;
                    }
                    do
                    {
                        DISEFileUIEvents_SinkHelper sinkHelper =
                            (DISEFileUIEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Sinks registered for other dialog events have this field null and are
                        // passed over.
                        if (sinkHelper.m_OnFileOpenUIDelegate != null &&
                            sinkHelper.m_OnFileOpenUIDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count includes sinks for every file-dialog event; for example, one
                            // open handler plus one save-as handler gives count 2, so removing the
                            // open one keeps the connection.
                            if (count > 1)
                            {
                                break;
                            }
                            // Reached only when the removed sink was the last one of any event in
                            // this provider.
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                        ++index;
                    } while (index < count);
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as the open event, storing the handler in the save-as field.
        /// </summary>
        public void add_OnFileSaveAsUI(DISEFileUIEvents_OnFileSaveAsUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DISEFileUIEvents_SinkHelper sinkHelper = new DISEFileUIEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnFileSaveAsUIDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Matches on the save-as field; a handler not found leaves everything as it was.
        /// </summary>
        public void remove_OnFileSaveAsUI(DISEFileUIEvents_OnFileSaveAsUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 >= count)
                    {
                        return;
                    }
                    do
                    {
                        DISEFileUIEvents_SinkHelper sinkHelper =
                            (DISEFileUIEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if (sinkHelper.m_OnFileSaveAsUIDelegate != null &&
                            sinkHelper.m_OnFileSaveAsUIDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count comes from before the RemoveAt, so 1 here means the list is
                            // now empty.
                            if (count > 1)
                            {
                                break;
                            }
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                        ++index;
                    } while (index < count);
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Registers a separate sink and connection for the new-file handler.
        /// </summary>
        public void add_OnFileNewUI(DISEFileUIEvents_OnFileNewUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DISEFileUIEvents_SinkHelper sinkHelper = new DISEFileUIEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnFileNewUIDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Matches on the new-file delegate field only.
        /// </summary>
        public void remove_OnFileNewUI(DISEFileUIEvents_OnFileNewUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 >= count)
                    {
                        return;
                    }
                    do
                    {
                        DISEFileUIEvents_SinkHelper sinkHelper =
                            (DISEFileUIEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if (sinkHelper.m_OnFileNewUIDelegate != null &&
                            sinkHelper.m_OnFileNewUIDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count > 1)
                            {
                                break;
                            }
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                        ++index;
                    } while (index < count);
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The stored handler receives the ref image settings along with the out paths.
        /// </summary>
        public void add_OnFileSaveAsImageUI(DISEFileUIEvents_OnFileSaveAsImageUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DISEFileUIEvents_SinkHelper sinkHelper = new DISEFileUIEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnFileSaveAsImageUIDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Matches on the image-save field; the first match ends the search.
        /// </summary>
        public void remove_OnFileSaveAsImageUI(DISEFileUIEvents_OnFileSaveAsImageUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 >= count)
                    {
                        return;
                    }
                    do
                    {
                        DISEFileUIEvents_SinkHelper sinkHelper =
                            (DISEFileUIEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if (sinkHelper.m_OnFileSaveAsImageUIDelegate != null &&
                            sinkHelper.m_OnFileSaveAsImageUIDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count > 1)
                            {
                                break;
                            }
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                        ++index;
                    } while (index < count);
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Separate sink and Advise for the place-part handler.
        /// </summary>
        public void add_OnPlacePartUI(DISEFileUIEvents_OnPlacePartUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DISEFileUIEvents_SinkHelper sinkHelper = new DISEFileUIEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnPlacePartUIDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Matches on the place-part field; an unknown handler changes nothing.
        /// </summary>
        public void remove_OnPlacePartUI(DISEFileUIEvents_OnPlacePartUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 >= count)
                    {
                        return;
                    }
                    do
                    {
                        DISEFileUIEvents_SinkHelper sinkHelper =
                            (DISEFileUIEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if (sinkHelper.m_OnPlacePartUIDelegate != null &&
                            sinkHelper.m_OnPlacePartUIDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count > 1)
                            {
                                break;
                            }
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                        ++index;
                    } while (index < count);
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Separate sink and Advise for the three-string handler.
        /// </summary>
        public void add_OnCreateInPlacePartUI(DISEFileUIEvents_OnCreateInPlacePartUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DISEFileUIEvents_SinkHelper sinkHelper = new DISEFileUIEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnCreateInPlacePartUIDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Matches on the create-in-place field; other sinks stay advised.
        /// </summary>
        public void remove_OnCreateInPlacePartUI(DISEFileUIEvents_OnCreateInPlacePartUIEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 >= count)
                    {
                        return;
                    }
                    do
                    {
                        DISEFileUIEvents_SinkHelper sinkHelper =
                            (DISEFileUIEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if (sinkHelper.m_OnCreateInPlacePartUIDelegate != null &&
                            sinkHelper.m_OnCreateInPlacePartUIDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count > 1)
                            {
                                break;
                            }
                            // Releases the connection point only after its final sink has been
                            // unadvised, and nulls both fields for the next Init.
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                        ++index;
                    } while (index < count);
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Throws InvalidCastException if the object lacks IConnectionPointContainer; the lookup
        /// waits until the first add.
        /// </summary>
        public DISEFileUIEvents_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
        }

        /// <summary>
        /// Unadvises through the shared routine, then suppresses finalization.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// The selector casts each entry to the file-dialog sink type to read its cookie; every
        /// entry in this list is of that type.
        /// </summary>
        public void Finalize()
        {
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((DISEFileUIEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    /// <summary>
    /// Sink for a four-method display interface. Two methods take no arguments and two forward a
    /// context object; each method does nothing when its field is null.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ISEIGLDisplayEvents_SinkHelper : ISEIGLDisplayEvents
    {
        /// <summary>
        /// This and the three following fields are independent, so one sink may forward any subset
        /// of the four callbacks.
        /// </summary>
        public ISEIGLDisplayEvents_BeginDisplayEventHandler m_BeginDisplayDelegate;

        public ISEIGLDisplayEvents_EndDisplayEventHandler m_EndDisplayDelegate;

        public ISEIGLDisplayEvents_BeginIGLMainDisplayEventHandler m_BeginIGLMainDisplayDelegate;

        public ISEIGLDisplayEvents_EndIGLMainDisplayEventHandler m_EndIGLMainDisplayDelegate;

        /// <summary>
        /// Advise cookie, 0 until a caller stores the real value.
        /// </summary>
        public int m_dwCookie;

        public void BeginDisplay()
        {
            if (this.m_BeginDisplayDelegate != null)
            {
                this.m_BeginDisplayDelegate();
                return;
            }
        }

        public void EndDisplay()
        {
            if (this.m_EndDisplayDelegate != null)
            {
                this.m_EndDisplayDelegate();
                return;
            }
        }

        /// <summary>
        /// The context object is forwarded unchanged; the sink does not inspect it.
        /// </summary>
        public void BeginIGLMainDisplay(object context)
        {
            if (this.m_BeginIGLMainDisplayDelegate != null)
            {
                this.m_BeginIGLMainDisplayDelegate(context);
                return;
            }
        }

        /// <summary>
        /// Same pass-through as the begin callback, with its own separate delegate field.
        /// </summary>
        public void EndIGLMainDisplay(object context)
        {
            if (this.m_EndIGLMainDisplayDelegate != null)
            {
                this.m_EndIGLMainDisplayDelegate(context);
                return;
            }
        }

        /// <summary>
        /// Every delegate starts null, so the sink ignores all four callbacks until a field is
        /// assigned.
        /// </summary>
        internal ISEIGLDisplayEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_BeginDisplayDelegate = null;
            this.m_EndDisplayDelegate = null;
            this.m_BeginIGLMainDisplayDelegate = null;
            this.m_EndIGLMainDisplayDelegate = null;
        }
    }
}
