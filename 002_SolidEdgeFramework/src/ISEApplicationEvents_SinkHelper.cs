/*
 * Receives calls from an event source through the ISEApplicationEvents interface and turns sixteen
 * of them into calls on matching public delegate fields. Each of those methods checks its own
 * field and invokes it when it is set, so a field left null makes its event return with nothing
 * done. The other interface methods have empty bodies and return at once, and OnKeyPush also
 * reports Handler as false. The internal constructor sets the cookie to 0 and every delegate to
 * null, so a new sink forwards nothing until outside code assigns a field.
 */
using System.Runtime.InteropServices;

namespace SolidEdgeFramework
{
    /// <summary>
    /// The provider handles sixteen of the interface's events. The other members have no add or remove
    /// in it, so this sink answers them and does nothing.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ISEApplicationEvents_SinkHelper : ISEApplicationEvents
    {
        /// <summary>
        /// Public and otherwise untouched by this class: the constructor sets it to 0, and any
        /// later value comes from code outside the class.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// A public field rather than an event, so code holding the sink assigns or combines the
        /// handler directly; null means no handler.
        /// </summary>
        public ISEApplicationEvents_AfterActiveDocumentChangeEventHandler m_AfterActiveDocumentChangeDelegate;
        public void AfterActiveDocumentChange(object Document)
        {
            // The null check turns an unset delegate into a silent no-op instead of a
            // NullReferenceException. If the field holds a combined delegate, each part runs in
            // order. An exception from one part stops the later parts and propagates to whoever
            // called AfterActiveDocumentChange.
            if (m_AfterActiveDocumentChangeDelegate != null)
                m_AfterActiveDocumentChangeDelegate(Document);
        }

        public ISEApplicationEvents_AfterCommandRunEventHandler m_AfterCommandRunDelegate;
        public void AfterCommandRun(int CommandID)
        {
            // CommandID is passed through unchanged; the sink neither checks nor maps it.
            if (m_AfterCommandRunDelegate != null)
                m_AfterCommandRunDelegate(CommandID);
        }

        public ISEApplicationEvents_AfterDocumentOpenEventHandler m_AfterDocumentOpenDelegate;
        public void AfterDocumentOpen(object Document)
        {
            if (m_AfterDocumentOpenDelegate != null)
                m_AfterDocumentOpenDelegate(Document);
        }

        public ISEApplicationEvents_AfterDocumentPrintEventHandler m_AfterDocumentPrintDelegate;
        public void AfterDocumentPrint(object Document)
        {
            if (m_AfterDocumentPrintDelegate != null)
                m_AfterDocumentPrintDelegate(Document);
        }

        public ISEApplicationEvents_AfterDocumentSaveEventHandler m_AfterDocumentSaveDelegate;
        public void AfterDocumentSave(object Document)
        {
            // Only the document object is forwarded; the sink adds no state of its own to the
            // call.
            if (m_AfterDocumentSaveDelegate != null)
                m_AfterDocumentSaveDelegate(Document);
        }

        public ISEApplicationEvents_AfterEnvironmentActivateEventHandler m_AfterEnvironmentActivateDelegate;
        public void AfterEnvironmentActivate(object Environment)
        {
            if (m_AfterEnvironmentActivateDelegate != null)
                m_AfterEnvironmentActivateDelegate(Environment);
        }

        public ISEApplicationEvents_AfterNewDocumentOpenEventHandler m_AfterNewDocumentOpenDelegate;
        public void AfterNewDocumentOpen(object Document)
        {
            if (m_AfterNewDocumentOpenDelegate != null)
                m_AfterNewDocumentOpenDelegate(Document);
        }

        public ISEApplicationEvents_AfterNewWindowEventHandler m_AfterNewWindowDelegate;
        public void AfterNewWindow(object Window)
        {
            if (m_AfterNewWindowDelegate != null)
                m_AfterNewWindowDelegate(Window);
        }

        public ISEApplicationEvents_AfterWindowActivateEventHandler m_AfterWindowActivateDelegate;
        public void AfterWindowActivate(object Window)
        {
            if (m_AfterWindowActivateDelegate != null)
                m_AfterWindowActivateDelegate(Window);
        }

        public ISEApplicationEvents_BeforeCommandRunEventHandler m_BeforeCommandRunDelegate;
        /// <summary>
        /// The before and after command events use separate fields, so setting one leaves the other
        /// null and its method a no-op.
        /// </summary>
        public void BeforeCommandRun(int CommandID)
        {
            if (m_BeforeCommandRunDelegate != null)
                m_BeforeCommandRunDelegate(CommandID);
        }

        public ISEApplicationEvents_BeforeDocumentCloseEventHandler m_BeforeDocumentCloseDelegate;
        public void BeforeDocumentClose(object Document)
        {
            if (m_BeforeDocumentCloseDelegate != null)
                m_BeforeDocumentCloseDelegate(Document);
        }

        public ISEApplicationEvents_BeforeDocumentPrintEventHandler m_BeforeDocumentPrintDelegate;
        public void BeforeDocumentPrint(object Document)
        {
            if (m_BeforeDocumentPrintDelegate != null)
                m_BeforeDocumentPrintDelegate(Document);
        }

        public ISEApplicationEvents_BeforeEnvironmentDeactivateEventHandler m_BeforeEnvironmentDeactivateDelegate;
        public void BeforeEnvironmentDeactivate(object Environment)
        {
            if (m_BeforeEnvironmentDeactivateDelegate != null)
                m_BeforeEnvironmentDeactivateDelegate(Environment);
        }

        public ISEApplicationEvents_BeforeWindowDeactivateEventHandler m_BeforeWindowDeactivateDelegate;
        public void BeforeWindowDeactivate(object Window)
        {
            if (m_BeforeWindowDeactivateDelegate != null)
                m_BeforeWindowDeactivateDelegate(Window);
        }

        public ISEApplicationEvents_BeforeQuitEventHandler m_BeforeQuitDelegate;
        public void BeforeQuit()
        {
            // The one forwarded event with no arguments, so the delegate is called with an empty
            // argument list.
            if (m_BeforeQuitDelegate != null)
                m_BeforeQuitDelegate();
        }

        public ISEApplicationEvents_BeforeDocumentSaveEventHandler m_BeforeDocumentSaveDelegate;
        public void BeforeDocumentSave(object Document)
        {
            if (m_BeforeDocumentSaveDelegate != null)
                m_BeforeDocumentSaveDelegate(Document);
        }

        /// <summary>
        /// From here on the methods have no delegate field; they exist only because the interface
        /// requires every member to be implemented, and they ignore their arguments.
        /// </summary>
        public void SelectSetChanged(object pModel)
        {
        }

        public void Startup()
        {
        }

        public void Shutdown()
        {
        }

        public void Message(string bstrMessage)
        {
        }

        public void BeforeCommand()
        {
        }

        public void AfterCommand()
        {
        }

        public void Undo()
        {
        }

        public void Redo()
        {
        }

        public void OnEditUndoRedo(SolidEdgeFileProperties.DocumentUpdateTypeConstants DocumentUpdateType, string CommandName)
        {
        }

        public void EnterBlockEdit()
        {
        }

        public void ExitBlockEdit()
        {
        }

        public void BlockEditPartActivate(object PartDocument)
        {
        }

        public void BlockEditPartDeactivate(object PartDocument)
        {
        }

        public void OnOptionChange()
        {
        }

        public void OnKeyPush(short Keycode, short Shift, out bool Handler)
        {
            // C# requires an out parameter to be assigned on every path, so the sink always
            // answers false.
            Handler = false;
        }

        public void OnMouseMove(int X, int Y)
        {
        }

        public void OnSheetSizeChanged(object pModel)
        {
        }

        public void AfterFlushEvents()
        {
        }

        /// <summary>
        /// Internal, so only code in this assembly can create a sink.
        /// </summary>
        internal ISEApplicationEvents_SinkHelper()
        {
            // These match the defaults the runtime already gives new fields, so a fresh sink
            // starts with cookie 0 and forwards nothing.
            m_dwCookie = 0;
            m_AfterActiveDocumentChangeDelegate = null;
            m_AfterCommandRunDelegate = null;
            m_AfterDocumentOpenDelegate = null;
            m_AfterDocumentPrintDelegate = null;
            m_AfterDocumentSaveDelegate = null;
            m_AfterEnvironmentActivateDelegate = null;
            m_AfterNewDocumentOpenDelegate = null;
            m_AfterNewWindowDelegate = null;
            m_AfterWindowActivateDelegate = null;
            m_BeforeCommandRunDelegate = null;
            m_BeforeDocumentCloseDelegate = null;
            m_BeforeDocumentPrintDelegate = null;
            m_BeforeEnvironmentDeactivateDelegate = null;
            m_BeforeWindowDeactivateDelegate = null;
            m_BeforeQuitDelegate = null;
            m_BeforeDocumentSaveDelegate = null;
        }
    }
}
