/*
 * Declares the COM event interfaces, the handler delegates and the connection-point plumbing
 * through which .NET code subscribes to document, query, application, file-dialog, window,
 * shortcut-menu, new-file, drawing-view and view notifications from a COM host. Each event
 * provider wraps an object that must implement IConnectionPointContainer. Its first add_ call
 * looks up one connection point and starts a list of sink helpers, and every add_ advises a fresh
 * helper holding the caller's delegate and the cookie the host returned. A remove_ call unadvises
 * the helper whose delegate is equal to the one passed and releases the connection point once the
 * list is empty, so a later add_ starts over. The window, shortcut-menu, new-file, drawing-view
 * and view sink helpers forward each incoming call to their stored delegate and do nothing when it
 * is null.
 */
namespace SolidEdgeFramework
{
    using System;
    using System.Resources;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Security.Permissions;
    using System.Collections;
    
    
    /// <summary>
    ///IWDocumentsEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("A014F5B9-273D-4263-A295-08D9D50A7CA4")]
    public interface ISEApplicationDocumentsEvents
    {
        
        /// <summary>
        ///_DocumentsEvents.DocumentOpened
        ///</summary>
        [DispId(1)]
        void DocumentOpened(object pDocument);
        
        /// <summary>
        ///_DocumentsEvents.DocumentOpening
        ///</summary>
        [DispId(2)]
        void DocumentOpening(string Filename, ref bool Cancel);
        
        /// <summary>
        ///_DocumentsEvents.DocumentSaved
        ///</summary>
        [DispId(3)]
        void DocumentSaved(object pDocument);
        
        /// <summary>
        ///_DocumentsEvents.DocumentSaving
        ///</summary>
        [DispId(4)]
        void DocumentSaving(object pDocument, ref bool Cancel);
        
        /// <summary>
        ///_DocumentsEvents.DocumentCreated
        ///</summary>
        [DispId(5)]
        void DocumentCreated(object pDocument);
        
        /// <summary>
        ///_DocumentsEvents.DocumentOpenComplete
        ///</summary>
        [DispId(11)]
        void DocumentOpenComplete(object pDocument);
        
        /// <summary>
        ///_DocumentsEvents.DocumentSaveComplete
        ///</summary>
        [DispId(12)]
        void DocumentSaveComplete(object pDocument);
        
        /// <summary>
        ///_DocumentsEvents.DocumentCreateComplete
        ///</summary>
        [DispId(13)]
        void DocumentCreateComplete(object pDocument);
    }
    
    /// <summary>
    ///SEQueryEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("B6737BC5-BDB9-4A07-8DE6-9F07EE2A8F07")]
    public interface ISEQueryEvents
    {
        
        /// <summary>
        ///_SEQueryEvents.DoBefore
        ///</summary>
        [DispId(1)]
        int DoBefore();
        
        /// <summary>
        ///_SEQueryEvents.DoAfter
        ///</summary>
        [DispId(2)]
        void DoAfter();
        
        /// <summary>
        ///_SEQueryEvents.DoBeforeQuery
        ///</summary>
        [DispId(3)]
        int DoBeforeQuery(ref object pQueryFile, ref int pQuery);
        
        /// <summary>
        ///_SEQueryEvents.DoAfterQuery
        ///</summary>
        [DispId(4)]
        void DoAfterQuery(ref object pQueryFile, int Query);
        
        /// <summary>
        ///_SEQueryEvents.DoAfterQueryCheck
        ///</summary>
        [DispId(5)]
        void DoAfterQueryCheck(ref object pQueryFile, int Query);
    }
    
    /// <summary>
    ///ISEAssemblyEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    public interface ISEAssemblyEvents
    {
    }
    
    /// <summary>
    ///IWApplicationEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("90223887-09CD-11D1-BA07-080036230602")]
    public interface ISEApplicationEvents
    {
        
        /// <summary>
        ///_ApplicationEvents.SelectSetChanged
        ///</summary>
        [DispId(1)]
        void SelectSetChanged(object pModel);
        
        /// <summary>
        ///_ApplicationEvents.Startup
        ///</summary>
        [DispId(2)]
        void Startup();
        
        /// <summary>
        ///_ApplicationEvents.Shutdown
        ///</summary>
        [DispId(3)]
        void Shutdown();
        
        /// <summary>
        ///_ApplicationEvents.Message
        ///</summary>
        [DispId(4)]
        void Message(string bstrMessage);
        
        /// <summary>
        ///_ApplicationEvents.BeforeCommand
        ///</summary>
        [DispId(5)]
        void BeforeCommand();
        
        /// <summary>
        ///_ApplicationEvents.AfterCommand
        ///</summary>
        [DispId(6)]
        void AfterCommand();
        
        /// <summary>
        ///_ApplicationEvents.Undo
        ///</summary>
        [DispId(7)]
        void Undo();
        
        /// <summary>
        ///_ApplicationEvents.Redo
        ///</summary>
        [DispId(8)]
        void Redo();
        
        /// <summary>
        ///_ApplicationEvents.OnEditUndoRedo
        ///</summary>
        [DispId(9)]
        void OnEditUndoRedo(SolidEdgeFileProperties.DocumentUpdateTypeConstants DocumentUpdateType, string CommandName);
        
        /// <summary>
        ///_ApplicationEvents.EnterBlockEdit
        ///</summary>
        [DispId(10)]
        void EnterBlockEdit();
        
        /// <summary>
        ///_ApplicationEvents.ExitBlockEdit
        ///</summary>
        [DispId(11)]
        void ExitBlockEdit();
        
        /// <summary>
        ///_ApplicationEvents.BlockEditPartActivate
        ///</summary>
        [DispId(12)]
        void BlockEditPartActivate(object PartDocument);
        
        /// <summary>
        ///_ApplicationEvents.BlockEditPartDeactivate
        ///</summary>
        [DispId(13)]
        void BlockEditPartDeactivate(object PartDocument);
        
        /// <summary>
        ///_ApplicationEvents.OnOptionChange
        ///</summary>
        [DispId(14)]
        void OnOptionChange();
        
        /// <summary>
        ///_ApplicationEvents.OnKeyPush
        ///</summary>
        [DispId(15)]
        void OnKeyPush(short Keycode, short Shift, out bool Handler);
        
        /// <summary>
        ///_ApplicationEvents.OnMouseMove
        ///</summary>
        [DispId(16)]
        void OnMouseMove(int X, int Y);
        
        /// <summary>
        ///_ApplicationEvents.OnSheetSizeChanged
        ///</summary>
        [DispId(17)]
        void OnSheetSizeChanged(object pModel);
        
        /// <summary>
        ///_ApplicationEvents.AfterFlushEvents
        ///</summary>
        [DispId(18)]
        void AfterFlushEvents();

        /// <summary>
        /// From here to the end of the interface the members carry no summary; their DispIds run on
        /// from 19 to 34 after the 1 to 18 above, and each number is used once within the
        /// interface.
        /// </summary>
        [DispId(19)]
        void AfterActiveDocumentChange(object Document);

        /// <summary>
        /// CommandID arrives as a plain int; nothing in this interface maps it to a named command,
        /// and BeforeCommandRun at DispId 28 takes the same kind of value.
        /// </summary>
        [DispId(20)]
        void AfterCommandRun(int CommandID);

        /// <summary>
        /// Document is typed as object, so any cast to a concrete document interface is left to the
        /// code handling the event.
        /// </summary>
        [DispId(21)]
        void AfterDocumentOpen(object Document);

        /// <summary>
        /// Pairs by name with BeforeDocumentPrint at DispId 30; both take the same untyped document
        /// argument.
        /// </summary>
        [DispId(22)]
        void AfterDocumentPrint(object Document);

        /// <summary>
        /// Its Before counterpart, BeforeDocumentSave, is declared last with DispId 34, so the two
        /// halves of the pair do not sit together in the declaration order.
        /// </summary>
        [DispId(23)]
        void AfterDocumentSave(object Document);

        /// <summary>
        /// Environment is untyped; the matching departure notification is
        /// BeforeEnvironmentDeactivate at DispId 31.
        /// </summary>
        [DispId(24)]
        void AfterEnvironmentActivate(object Environment);

        /// <summary>
        /// A separate member from AfterDocumentOpen at DispId 21 with the same parameter shape, so
        /// a sink has to implement each one on its own.
        /// </summary>
        [DispId(25)]
        void AfterNewDocumentOpen(object Document);

        /// <summary>
        /// Window arrives as object, the same way AfterWindowActivate and BeforeWindowDeactivate
        /// receive theirs.
        /// </summary>
        [DispId(26)]
        void AfterNewWindow(object Window);

        /// <summary>
        /// Pairs by name with BeforeWindowDeactivate at DispId 32.
        /// </summary>
        [DispId(27)]
        void AfterWindowActivate(object Window);

        /// <summary>
        /// None of the Before members from here on has a Cancel parameter, unlike DocumentOpening
        /// and DocumentSaving on ISEApplicationDocumentsEvents, so a sink has no argument through
        /// which to hand a cancel flag back from them.
        /// </summary>
        [DispId(28)]
        void BeforeCommandRun(int CommandID);

        /// <summary>
        /// No After member in this interface pairs with this one.
        /// </summary>
        [DispId(29)]
        void BeforeDocumentClose(object Document);

        /// <summary>
        /// Takes the document being printed as an untyped object, matching AfterDocumentPrint.
        /// </summary>
        [DispId(30)]
        void BeforeDocumentPrint(object Document);

        /// <summary>
        /// Receives the same kind of untyped environment object as AfterEnvironmentActivate.
        /// </summary>
        [DispId(31)]
        void BeforeEnvironmentDeactivate(object Environment);

        /// <summary>
        /// Receives the window as an untyped object.
        /// </summary>
        [DispId(32)]
        void BeforeWindowDeactivate(object Window);

        /// <summary>
        /// The only member from DispId 19 upward that takes no argument at all.
        /// </summary>
        [DispId(33)]
        void BeforeQuit();

        /// <summary>
        /// DispId 34 is the highest in this interface; a new member needs a number not already used
        /// here.
        /// </summary>
        [DispId(34)]
        void BeforeDocumentSave(object Document);
    }


    /// <summary>
    ///ISEFileUIEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("ECC667A1-A4AA-11D1-AECC-08003616CE02")]
    public interface ISEFileUIEvents
    {

        /// <summary>
        ///_FileUIEvents.OnFileOpenUI
        ///</summary>
        [DispId(1)]
        void OnFileOpenUI(ref string Cancel, ref string NextCommand);

        /// <summary>
        ///_FileUIEvents.OnFileSaveAsUI
        ///</summary>
        [DispId(3)]
        void OnFileSaveAsUI(ref string Cancel, ref string NextCommand);

        /// <summary>
        ///_FileUIEvents.OnFileNewUI
        ///</summary>
        [DispId(4)]
        void OnFileNewUI(ref string Cancel, ref string NextCommand);

        /// <summary>
        ///_FileUIEvents.OnFileSaveAsImageUI
        ///</summary>
        [DispId(5)]
        void OnFileSaveAsImageUI(ref string Cancel, ref string NextCommand, ref int Width, ref int Height, ref SeImageQualityType ImageQualityType);

        /// <summary>
        ///_FileUIEvents.OnPlacePartUI
        ///</summary>
        [DispId(6)]
        void OnPlacePartUI(ref string Cancel, ref string NextCommand);

        /// <summary>
        ///_FileUIEvents.OnCreateInPlacePartUI
        ///</summary>
        [DispId(7)]
        void OnCreateInPlacePartUI(ref string Cancel, ref string NextCommand, ref string FullDocName);
    }

    /// <summary>
    ///ISEFileUIEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEFileUIEvents), typeof(ISEFileUIEvents_EventProvider))]
    public interface ISEFileUIEvents_Event
    {

        /// <summary>
        ///_FileUIEvents.OnFileOpenUI
        ///</summary>
        [DispId(1)]
        void add_OnFileOpenUI(ISEFileUIEvents_OnFileOpenUIEventHandler handler);

        /// <summary>
        /// Each add_ and remove_ pair carries the DispId of the ISEFileUIEvents method it
        /// subscribes to, and the ComEventInterface attribute on this interface names
        /// ISEFileUIEvents_EventProvider as the class that carries out these calls.
        /// </summary>
        [DispId(1)]
        void remove_OnFileOpenUI(ISEFileUIEvents_OnFileOpenUIEventHandler handler);

        /// <summary>
        ///_FileUIEvents.OnFileSaveAsUI
        ///</summary>
        [DispId(3)]
        void add_OnFileSaveAsUI(ISEFileUIEvents_OnFileSaveAsUIEventHandler handler);

        /// <summary>
        /// DispId 2 is used by no member here, matching the gap between OnFileOpenUI and
        /// OnFileSaveAsUI in ISEFileUIEvents.
        /// </summary>
        [DispId(3)]
        void remove_OnFileSaveAsUI(ISEFileUIEvents_OnFileSaveAsUIEventHandler handler);

        /// <summary>
        ///_FileUIEvents.OnFileNewUI
        ///</summary>
        [DispId(4)]
        void add_OnFileNewUI(ISEFileUIEvents_OnFileNewUIEventHandler handler);

        /// <summary>
        /// Removes a handler of the same delegate type that add_OnFileNewUI accepted; a handler of
        /// another event type never matches.
        /// </summary>
        [DispId(4)]
        void remove_OnFileNewUI(ISEFileUIEvents_OnFileNewUIEventHandler handler);

        /// <summary>
        ///_FileUIEvents.OnFileSaveAsImageUI
        ///</summary>
        [DispId(5)]
        void add_OnFileSaveAsImageUI(ISEFileUIEvents_OnFileSaveAsImageUIEventHandler handler);

        /// <summary>
        /// The handler type behind this pair also exchanges width, height and image quality with
        /// the host, besides the two strings every file UI event has.
        /// </summary>
        [DispId(5)]
        void remove_OnFileSaveAsImageUI(ISEFileUIEvents_OnFileSaveAsImageUIEventHandler handler);

        /// <summary>
        ///_FileUIEvents.OnPlacePartUI
        ///</summary>
        [DispId(6)]
        void add_OnPlacePartUI(ISEFileUIEvents_OnPlacePartUIEventHandler handler);

        /// <summary>
        /// Shares DispId 6 with add_OnPlacePartUI, as each pair in this interface shares one
        /// number.
        /// </summary>
        [DispId(6)]
        void remove_OnPlacePartUI(ISEFileUIEvents_OnPlacePartUIEventHandler handler);

        /// <summary>
        ///_FileUIEvents.OnCreateInPlacePartUI
        ///</summary>
        [DispId(7)]
        void add_OnCreateInPlacePartUI(ISEFileUIEvents_OnCreateInPlacePartUIEventHandler handler);

        /// <summary>
        /// The handler type for this pair carries a third string, FullDocName, on top of Cancel and
        /// NextCommand.
        /// </summary>
        [DispId(7)]
        void remove_OnCreateInPlacePartUI(ISEFileUIEvents_OnCreateInPlacePartUIEventHandler handler);
    }

    /// <summary>
    /// MarshalAs IDispatch makes the document cross the COM boundary as an IDispatch pointer, and
    /// [In] means the handler's copy is not sent back.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationDocumentsEvents_DocumentOpenedEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object pDocument);

    /// <summary>
    /// Filename is marshalled as a BSTR; Cancel is passed by reference, so whatever value the
    /// handler leaves in it is what the caller reads afterwards.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationDocumentsEvents_DocumentOpeningEventHandler(
        [In] [MarshalAs(UnmanagedType.BStr)] string Filename,
        ref bool Cancel);

    /// <summary>
    /// Same shape as the DocumentOpened handler: a single IDispatch document passed in only.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationDocumentsEvents_DocumentSavedEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object pDocument);

    /// <summary>
    /// Like the opening handler, Cancel is by reference so the handler can set it; the document
    /// itself is passed in only.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationDocumentsEvents_DocumentSavingEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object pDocument,
        ref bool Cancel);

    /// <summary>
    /// Receives the new document as an IDispatch pointer with no way to answer.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationDocumentsEvents_DocumentCreatedEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object pDocument);

    /// <summary>
    /// Same one-argument shape as the other document notifications.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationDocumentsEvents_DocumentOpenCompleteEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object pDocument);

    /// <summary>
    /// Same one-argument shape; nothing is returned to the caller.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationDocumentsEvents_DocumentSaveCompleteEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object pDocument);

    /// <summary>
    /// Same one-argument shape as DocumentCreated.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationDocumentsEvents_DocumentCreateCompleteEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object pDocument);

    /// <summary>
    /// The handler returns an int; nothing here defines what its values mean.
    /// </summary>
    [CLSCompliant(false)]
    public delegate int ISEQueryEvents_DoBeforeEventHandler();

    /// <summary>
    /// Takes and returns nothing.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEQueryEvents_DoAfterEventHandler();

    /// <summary>
    /// Both arguments are [In, Out] by reference, so the handler sees the incoming file object and
    /// query number and may replace either before returning an int.
    /// </summary>
    [CLSCompliant(false)]
    public delegate int ISEQueryEvents_DoBeforeQueryEventHandler(
        [In, Out] ref object pQueryFile,
        [In, Out] ref int pQuery);

    /// <summary>
    /// Only pQueryFile is by reference; Query is passed by value, so a change to it inside the
    /// handler stays there.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEQueryEvents_DoAfterQueryEventHandler(
        [In, Out] ref object pQueryFile,
        [In] int Query);

    /// <summary>
    /// Same signature as the DoAfterQuery handler, yet a distinct delegate type, so one cannot be
    /// assigned to the other without wrapping.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEQueryEvents_DoAfterQueryCheckEventHandler(
        [In, Out] ref object pQueryFile,
        [In] int Query);

    /// <summary>
    /// Takes no argument, so the call itself carries no detail about what was modified.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAssemblyEvents_ActiveViewModifiedEventHandler();

    /// <summary>
    /// The three delegates that take PartDocument have identical signatures; one method can back
    /// any of them, but the delegate types do not convert into one another.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAssemblyEvents_AfterAddDocumentEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object PartDocument);

    /// <summary>
    /// The document arrives as an IDispatch pointer and is passed in only.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAssemblyEvents_AfterCreateDocumentEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object PartDocument);

    /// <summary>
    /// Same shape as the two delegates above.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAssemblyEvents_AfterInsertDocumentEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object PartDocument);

    /// <summary>
    /// Takes and returns nothing, like BeforeCommand.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterCommandEventHandler();

    /// <summary>
    /// Takes and returns nothing.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterFlushEventsEventHandler();

    /// <summary>
    /// Takes and returns nothing; pairs by name with the AfterCommand handler.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_BeforeCommandEventHandler();

    /// <summary>
    /// PartDocument crosses as an IDispatch pointer and is passed in only.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_BlockEditPartActivateEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object PartDocument);

    /// <summary>
    /// Same shape as the activation handler above.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_BlockEditPartDeactivateEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object PartDocument);

    /// <summary>
    /// Takes and returns nothing.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_EnterBlockEditEventHandler();

    /// <summary>
    /// Takes and returns nothing; pairs by name with EnterBlockEdit.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_ExitBlockEditEventHandler();

    /// <summary>
    /// The message text arrives as a BSTR and is passed in only.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_MessageEventHandler(
        [In] [MarshalAs(UnmanagedType.BStr)] string bstrMessage);

    /// <summary>
    /// Keycode and Shift arrive by value; Handler is out, so every path through the handler must
    /// assign it before returning.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_OnKeyPushEventHandler(
        [In] short Keycode,
        [In] short Shift,
        [Out] out bool Handler);

    /// <summary>
    /// The two coordinates arrive by value as ints; the handler cannot send anything back.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_OnMouseMoveEventHandler(
        [In] int X,
        [In] int Y);

    /// <summary>
    /// Takes and returns nothing.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_OnOptionChangeEventHandler();

/// <summary>
/// pModel crosses as an IDispatch pointer, like SelectSetChanged.
/// </summary>
[CLSCompliant(false)]
    public delegate void ISEApplicationEvents_OnSheetSizeChangedEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object pModel);

    /// <summary>
    /// The enum value from SolidEdgeFileProperties is passed by value and CommandName is marshalled
    /// as a BSTR; both are in only.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_OnEditUndoRedoEventHandler(
        [In] SolidEdgeFileProperties.DocumentUpdateTypeConstants DocumentUpdateType,
        [In] [MarshalAs(UnmanagedType.BStr)] string CommandName);

    /// <summary>
    /// Takes and returns nothing, like the Undo handler.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_RedoEventHandler();

    /// <summary>
    /// The model arrives as an IDispatch pointer and is passed in only.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_SelectSetChangedEventHandler(
        [In] [MarshalAs(UnmanagedType.IDispatch)] object pModel);

    /// <summary>
    /// Takes and returns nothing.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_ShutdownEventHandler();

    /// <summary>
    /// Takes and returns nothing.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_StartupEventHandler();

    /// <summary>
    /// Takes and returns nothing.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_UndoEventHandler();

    /// <summary>
    /// Cancel and NextCommand are out, so the handler must assign them on every path. What it
    /// assigns goes back to the host through the sink's ref arguments.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFileUIEvents_OnFileOpenUIEventHandler([Out] out string Cancel, [Out] out string NextCommand);

    /// <summary>
    /// Same two out strings as the OnFileOpenUI handler, under its own delegate type.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFileUIEvents_OnFileSaveAsUIEventHandler([Out] out string Cancel, [Out] out string NextCommand);

    /// <summary>
    /// Same two out strings as the OnFileOpenUI handler.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFileUIEvents_OnFileNewUIEventHandler([Out] out string Cancel, [Out] out string NextCommand);

    /// <summary>
    /// Cancel and NextCommand are out and must be assigned, while Width, Height and
    /// ImageQualityType are by reference, so the handler reads the incoming values and whatever it
    /// leaves in them goes back; a handler that never touches Width returns the width it received.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFileUIEvents_OnFileSaveAsImageUIEventHandler([Out] out string Cancel, [Out] out string NextCommand, [In, Out] ref int Width, [In, Out] ref int Height, [In, Out] ref SeImageQualityType ImageQualityType);

    /// <summary>
    /// Same two out strings as the other file UI handlers.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFileUIEvents_OnPlacePartUIEventHandler([Out] out string Cancel, [Out] out string NextCommand);

    /// <summary>
    /// All three strings are out. The handler must assign each of them.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFileUIEvents_OnCreateInPlacePartUIEventHandler([Out] out string Cancel, [Out] out string NextCommand, [Out] out string FullDocName);

    /// <summary>
    ///ISEFileUIEvents
    ///</summary>
    internal sealed partial class ISEFileUIEvents_EventProvider : ISEFileUIEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and read only by Init to find the connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One list serves all six events; each helper has exactly one delegate field set plus its
        /// cookie. The field is null before the first add_ and again after the last helper is
        /// removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until Init succeeds and again after the last helper is removed; every add_ treats
        /// null as the signal to call Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for the IID held in the byte array and starts an empty
        /// helper list.
        /// </summary>
        private void Init()
        {
            // Receives the connection point from the out argument before it is copied into the
            // field.
            IConnectionPoint tempConnectionPoint = null;
            // Guid(byte[]) takes exactly 16 bytes; the resulting value is handed to
            // FindConnectionPoint unchanged.
            Guid connectionPointGuid = new Guid(new byte[]
            {
                161,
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
            // The ComTypes signature returns void, so a failing HRESULT surfaces as an exception;
            // the fields then stay null and the next add_ tries Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref connectionPointGuid, out tempConnectionPoint);
            // Stored only after the lookup returned, so the field never holds a half-finished
            // result.
            m_ConnectionPoint = tempConnectionPoint;
            // Created here and nowhere else, so the list and the connection point become non-null
            // together.
            m_aEventSinkHelpers = new ArrayList(); 
        }

        /// <summary>
        ///_FileUIEvents.OnFileOpenUI
        ///</summary>
        public void add_OnFileOpenUI(ISEFileUIEvents_OnFileOpenUIEventHandler handler)
        {
            // Locking on the provider itself serializes every add_ and remove_ on it; outside code
            // that locks the same instance also blocks these calls.
            lock (this)
            {
                // Covers both the first subscription and a subscription after the last one was
                // removed and the fields cleared.
                if (null == m_ConnectionPoint)
                    Init();
                // A new helper per call, even when the same delegate is added twice; each gets its
                // own Advise and cookie, so the host will call both.
                ISEFileUIEvents_SinkHelper eventSinkHelper = new ISEFileUIEvents_SinkHelper();
                int dwCookie = 0;
                // If Advise throws, the helper has not yet been added to the list, so nothing
                // needs undoing.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                // The cookie is the only key for Unadvise, so remove_ and Dispose read it back
                // from this field.
                eventSinkHelper.m_dwCookie = dwCookie;
                // The delegate is set after Advise; until then the helper holds no handler for
                // this event.
                eventSinkHelper.m_OnFileOpenUIDelegate = handler;
                // Adding the helper last keeps the list free of entries whose Advise failed.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        ///_FileUIEvents.OnFileOpenUI
        ///</summary>
        public void remove_OnFileOpenUI(ISEFileUIEvents_OnFileOpenUIEventHandler handler)
        {
            // Same lock as the add_ methods, so a removal never runs during an add_ on this
            // provider.
            lock (this)
            {
                // Removing before any add_ or after the last removal returns here without error.
                if (null == m_aEventSinkHelpers)
                    return;

                // The count is taken before the loop; because the loop breaks straight after
                // RemoveAt, the stale value never indexes past the end.
                int count = m_aEventSinkHelpers.Count;
                // Scans in subscription order and removes only the first match, so a delegate
                // added twice needs two remove_ calls.
                for (int index = 0; index < count; index++)
                {
                    // The list holds only this helper type, so the cast does not fail.
                    ISEFileUIEvents_SinkHelper eventSinkHelper = (ISEFileUIEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // The null test skips helpers that belong to the other five events;
                    // Delegate.Equals matches on type, target and method, so a fresh delegate
                    // built from the same method and object still matches.
                    if (null != eventSinkHelper.m_OnFileOpenUIDelegate && eventSinkHelper.m_OnFileOpenUIDelegate.Equals(handler))
                    {
                        // Taken off the list before Unadvise; if Unadvise throws, the helper is
                        // already gone from the list.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Ends the host's calls into this one helper by its own cookie; the other
                        // helpers stay advised.
                        m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                        // count is the size across all six events before the removal, so at most 1
                        // means the list is now empty; with one OnFileOpenUI and one OnFileNewUI
                        // helper, count is 2 and the connection point is kept.
                        if (count <= 1)
                        {
                            // Drops this wrapper's reference to the connection point once no
                            // helper needs it.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            // Nulling the connection point makes the next add_ run Init again.
                            m_ConnectionPoint = null;
                            // Nulling the list makes the next remove_ return at the early check.
                            m_aEventSinkHelpers = null;
                        }
                        // Stops after one match, which also keeps the loop from reading with the
                        // old count.
                        break;
                    }
                }
            }
        }

        /// <summary>
        ///_FileUIEvents.OnFileSaveAsUI
        ///</summary>
        public void add_OnFileSaveAsUI(ISEFileUIEvents_OnFileSaveAsUIEventHandler handler)
        {
            // Same lock as every other add_ and remove_ on this provider.
            lock (this)
            {
                // Same lazy lookup as add_OnFileOpenUI; the first add_ of any of the six events
                // triggers it.
                if (null == m_ConnectionPoint)
                    Init();
                // Own helper and own connection to the host for this single delegate.
                ISEFileUIEvents_SinkHelper eventSinkHelper = new ISEFileUIEvents_SinkHelper();
                int dwCookie = 0;
                // Advise happens before the delegate is stored, as in the other add_ methods.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                // Kept for remove_OnFileSaveAsUI and Dispose to pass to Unadvise.
                eventSinkHelper.m_dwCookie = dwCookie;
                // Only the save-as field is set, which is what lets remove_OnFileSaveAsUI tell
                // this helper from the others.
                eventSinkHelper.m_OnFileSaveAsUIDelegate = handler;
                // Joins the list shared with the other five events.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        ///_FileUIEvents.OnFileSaveAsUI
        ///</summary>
        public void remove_OnFileSaveAsUI(ISEFileUIEvents_OnFileSaveAsUIEventHandler handler)
        {
            lock (this)
            {
                // No-op when nothing is subscribed on this provider.
                if (null == m_aEventSinkHelpers)
                    return;

                // Counts helpers of all six events, not only save-as ones.
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    ISEFileUIEvents_SinkHelper eventSinkHelper = (ISEFileUIEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Helpers for other events have a null save-as field and are passed over.
                    if (null != eventSinkHelper.m_OnFileSaveAsUIDelegate && eventSinkHelper.m_OnFileSaveAsUIDelegate.Equals(handler))
                    {
                        // RemoveAt shifts later entries down, which is harmless because the loop
                        // exits right after.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Unadvise uses the cookie stored when this helper was advised.
                        m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                        // Only the removal of the last helper of any kind releases the shared
                        // connection point.
                        if (count <= 1)
                        {
                            // Releases the connection point wrapper shared by all six events.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Cleared together with the connection point so later add_ and remove_
                            // calls see a consistent state.
                            m_aEventSinkHelpers = null;
                        }
                        // Only one helper is removed per call.
                        break;
                    }
                }
            }
        }

        /// <summary>
        ///_FileUIEvents.OnFileNewUI
        ///</summary>
        public void add_OnFileNewUI(ISEFileUIEvents_OnFileNewUIEventHandler handler)
        {
            // Same lock as the other subscription methods.
            lock (this)
            {
                // Init runs only when no connection point is held yet.
                if (null == m_ConnectionPoint)
                    Init();
                // Every subscription gets its own helper, even for a repeated delegate.
                ISEFileUIEvents_SinkHelper eventSinkHelper = new ISEFileUIEvents_SinkHelper();
                int dwCookie = 0;
                // The host returns a cookie for this helper alone.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                // Stored so the same connection can be undone later.
                eventSinkHelper.m_dwCookie = dwCookie;
                // Only the new-file field is filled on this helper.
                eventSinkHelper.m_OnFileNewUIDelegate = handler;
                // Added after a successful Advise.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        ///_FileUIEvents.OnFileNewUI
        ///</summary>
        public void remove_OnFileNewUI(ISEFileUIEvents_OnFileNewUIEventHandler handler)
        {
            lock (this)
            {
                // Returns when no helper exists on this provider.
                if (null == m_aEventSinkHelpers)
                    return;

                // Total across all events before any removal.
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    ISEFileUIEvents_SinkHelper eventSinkHelper = (ISEFileUIEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Matches by Equals on the new-file field only.
                    if (null != eventSinkHelper.m_OnFileNewUIDelegate && eventSinkHelper.m_OnFileNewUIDelegate.Equals(handler))
                    {
                        // The entry leaves the list before Unadvise is called.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Stops the host's calls into this helper.
                        m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                        // True only when the removed helper was the last one of any kind.
                        if (count <= 1)
                        {
                            // Releases the shared connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Resets the provider to its state before the first add_.
                            m_aEventSinkHelpers = null;
                        }
                        // At most one helper is removed per call.
                        break;
                    }
                }
            }
        }

        /// <summary>
        ///_FileUIEvents.OnFileSaveAsImageUI
        ///</summary>
        public void add_OnFileSaveAsImageUI(ISEFileUIEvents_OnFileSaveAsImageUIEventHandler handler)
        {
            // Same lock as every other add_ and remove_.
            lock (this)
            {
                // Lazy lookup shared by all six events.
                if (null == m_ConnectionPoint)
                    Init();
                // Fresh helper for this one handler.
                ISEFileUIEvents_SinkHelper eventSinkHelper = new ISEFileUIEvents_SinkHelper();
                int dwCookie = 0;
                // Advise can throw, in which case the list is left untouched.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                // Cookie kept for the later Unadvise.
                eventSinkHelper.m_dwCookie = dwCookie;
                // Only the image save-as field is set on this helper.
                eventSinkHelper.m_OnFileSaveAsImageUIDelegate = handler;
                // Joins the shared list.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        ///_FileUIEvents.OnFileSaveAsImageUI
        ///</summary>
        public void remove_OnFileSaveAsImageUI(ISEFileUIEvents_OnFileSaveAsImageUIEventHandler handler)
        {
            lock (this)
            {
                // Early return when nothing is subscribed.
                if (null == m_aEventSinkHelpers)
                    return;

                // Size of the shared list before the removal.
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    ISEFileUIEvents_SinkHelper eventSinkHelper = (ISEFileUIEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Only helpers holding an equal image save-as delegate match.
                    if (null != eventSinkHelper.m_OnFileSaveAsImageUIDelegate && eventSinkHelper.m_OnFileSaveAsImageUIDelegate.Equals(handler))
                    {
                        // Removed from the list first.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Then disconnected by its cookie.
                        m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                        // Last helper of any kind triggers release of the connection point.
                        if (count <= 1)
                        {
                            // Releases the connection point wrapper.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Both fields reset so the next add_ calls Init.
                            m_aEventSinkHelpers = null;
                        }
                        // One removal per call.
                        break;
                    }
                }
            }
        }

        /// <summary>
        ///_FileUIEvents.OnPlacePartUI
        ///</summary>
        public void add_OnPlacePartUI(ISEFileUIEvents_OnPlacePartUIEventHandler handler)
        {
            // Same lock as the others.
            lock (this)
            {
                // Lookup happens on first use or after a full release.
                if (null == m_ConnectionPoint)
                    Init();
                // One helper per handler.
                ISEFileUIEvents_SinkHelper eventSinkHelper = new ISEFileUIEvents_SinkHelper();
                int dwCookie = 0;
                // The host returns a distinct cookie for this helper.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                // Stored for Unadvise.
                eventSinkHelper.m_dwCookie = dwCookie;
                // Only the place-part field is filled.
                eventSinkHelper.m_OnPlacePartUIDelegate = handler;
                // Added after Advise returns.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        ///_FileUIEvents.OnPlacePartUI
        ///</summary>
        public void remove_OnPlacePartUI(ISEFileUIEvents_OnPlacePartUIEventHandler handler)
        {
            lock (this)
            {
                // No-op when there is nothing to remove.
                if (null == m_aEventSinkHelpers)
                    return;

                // Pre-removal size across all events.
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    ISEFileUIEvents_SinkHelper eventSinkHelper = (ISEFileUIEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Helpers for other events are skipped by the null test.
                    if (null != eventSinkHelper.m_OnPlacePartUIDelegate && eventSinkHelper.m_OnPlacePartUIDelegate.Equals(handler))
                    {
                        // Leaves the list before Unadvise.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Disconnects just this helper.
                        m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                        // Only the last helper triggers the release.
                        if (count <= 1)
                        {
                            // Releases the shared connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Clears both fields together.
                            m_aEventSinkHelpers = null;
                        }
                        // Stops after the first match.
                        break;
                    }
                }
            }
        }

        /// <summary>
        ///_FileUIEvents.OnCreateInPlacePartUI
        ///</summary>
        public void add_OnCreateInPlacePartUI(ISEFileUIEvents_OnCreateInPlacePartUIEventHandler handler)
        {
            // Same lock as the other subscription methods.
            lock (this)
            {
                // Init on first use or after a full release.
                if (null == m_ConnectionPoint)
                    Init();
                // One helper per handler.
                ISEFileUIEvents_SinkHelper eventSinkHelper = new ISEFileUIEvents_SinkHelper();
                int dwCookie = 0;
                // Advise registers this helper with the host.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                // Cookie stored for the later Unadvise.
                eventSinkHelper.m_dwCookie = dwCookie;
                // Only the in-place part field is set.
                eventSinkHelper.m_OnCreateInPlacePartUIDelegate = handler;
                // Added last, after Advise succeeded.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        ///_FileUIEvents.OnCreateInPlacePartUI
        ///</summary>
        public void remove_OnCreateInPlacePartUI(ISEFileUIEvents_OnCreateInPlacePartUIEventHandler handler)
        {
            lock (this)
            {
                // Returns when no helper exists.
                if (null == m_aEventSinkHelpers)
                    return;

                // Counts every helper on the provider.
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    ISEFileUIEvents_SinkHelper eventSinkHelper = (ISEFileUIEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Matches by Equals on the in-place part field only.
                    if (null != eventSinkHelper.m_OnCreateInPlacePartUIDelegate && eventSinkHelper.m_OnCreateInPlacePartUIDelegate.Equals(handler))
                    {
                        // Removed from the list before disconnecting.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Unadvise with the stored cookie.
                        m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                        // The release happens only when the list has just become empty.
                        if (count <= 1)
                        {
                            // Releases the shared connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Back to the state before any subscription.
                            m_aEventSinkHelpers = null;
                        }
                        // Only one helper is removed per call.
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// The cast queries the host object for IConnectionPointContainer and throws if it is not
        /// supported; no connection work happens until the first add_.
        /// </summary>
        public ISEFileUIEvents_EventProvider(object pObj)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pObj;
        }

        #region IDisposable Members
        /// <summary>
        /// Routes disposal through Finalize and then tells the garbage collector not to finalize
        /// this instance.
        /// </summary>
        public void Dispose()
        {
            // All of the teardown lives in Finalize; Dispose adds only the SuppressFinalize call.
            this.Finalize();
            // Called after the teardown so finalization is suppressed only once Finalize has
            // returned.
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Passes both fields by reference so EventProviderFinalizer.UnadviseAll can read and
        /// replace them, together with the provider as the first argument.
        /// </summary>
        public void Finalize()
        {
            // The lambda casts each list entry back to the file UI helper type and returns its
            // cookie, which is how the shared routine finds what to Unadvise.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEFileUIEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
        #endregion
    }


    /// <summary>
    /// ClassInterfaceType.None exposes only the implemented ISEApplicationWindowEvents to COM, so
    /// the public delegate and cookie fields are not part of what the host sees through that
    /// interface.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class ISEApplicationWindowEvents_SinkHelper : ISEApplicationWindowEvents
    {
        /// <summary>
        ///_WindowEvents.WindowProc
        ///</summary>
        public ISEApplicationWindowEvents_WindowProcEventHandler m_WindowProcDelegate;

        /// <summary>
        /// Zero until the provider stores the cookie returned by Advise.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Forwards the four int arguments unchanged to the stored delegate; nothing is returned to
        /// the host.
        /// </summary>
        public void WindowProc(int hWnd, int msg, int wParam, int lParam)
        {
            // A call that arrives between Advise and the delegate assignment finds null here and
            // returns.
            if (this.m_WindowProcDelegate != null)
            {
                this.m_WindowProcDelegate(hWnd, msg, wParam, lParam);
            }
            else
            {
                // With no handler the call ends without effect.
                return;
            }
        }

        /// <summary>
        /// internal, so only code in this assembly, such as the provider, creates helpers.
        /// </summary>
        internal ISEApplicationWindowEvents_SinkHelper()
        {
            // The same values the fields would hold by default.
            this.m_dwCookie = 0;
            this.m_WindowProcDelegate = null;
        }
    }
    
    /// <summary>
    ///_WindowEvents
    ///</summary>
    internal sealed partial class ISEApplicationWindowEvents_EventProvider : ISEApplicationWindowEvents_Event, IDisposable
    {
        /// <summary>
        /// Read only by Init, as in the other providers.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one helper per add_WindowProc call; null before the first add and after the last
        /// removal.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null triggers Init on the next add_WindowProc.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Same lookup-and-create steps as the file UI provider, with its own IID bytes.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tempConnectionPoint = null;
            // Sixteen bytes for the Guid constructor, handed to FindConnectionPoint as they are.
            Guid connectionPointGuid = new Guid(new byte[]
            {
                123,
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
            // A failing lookup throws and leaves both fields null, so the next add_WindowProc
            // retries.
            m_ConnectionPointContainer.FindConnectionPoint(ref connectionPointGuid, out tempConnectionPoint);
            // Stored only after the lookup returned.
            m_ConnectionPoint = tempConnectionPoint;
            // The list and the connection point become non-null together here.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        ///_WindowEvents.WindowProc
        ///</summary>
        public void add_WindowProc(ISEApplicationWindowEvents_WindowProcEventHandler handler)
        {
            // Serializes subscription changes on this provider.
            lock (this)
            {
                // Lazy lookup on the first subscription or after a full release.
                if (null == m_ConnectionPoint)
                    Init();
                // A separate helper for each handler added.
                ISEApplicationWindowEvents_SinkHelper eventSinkHelper = new ISEApplicationWindowEvents_SinkHelper();
                int dwCookie = 0;
                // If this throws, the helper is never listed.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                // Kept so remove_WindowProc and Dispose can Unadvise it.
                eventSinkHelper.m_dwCookie = dwCookie;
                // Set after Advise; WindowProc skips calls until this is in place.
                eventSinkHelper.m_WindowProcDelegate = handler;
                // Added only after Advise succeeded.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        ///_WindowEvents.WindowProc
        ///</summary>
        public void remove_WindowProc(ISEApplicationWindowEvents_WindowProcEventHandler handler)
        {
            // Same lock as add_WindowProc.
            lock (this)
            {
                // Nothing subscribed, nothing to do.
                if (null == m_aEventSinkHelpers)
                    return;

                // Taken before the loop; the break after removal keeps it from going stale.
                int count = m_aEventSinkHelpers.Count;
                // First equal delegate in subscription order wins.
                for (int index = 0; index < count; index++)
                {
                    // The list holds only window helpers.
                    ISEApplicationWindowEvents_SinkHelper eventSinkHelper = (ISEApplicationWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Delegate equality, so an equivalent delegate built from the same method and
                    // target matches.
                    if (null != eventSinkHelper.m_WindowProcDelegate && eventSinkHelper.m_WindowProcDelegate.Equals(handler))
                    {
                        // Removed before Unadvise.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Disconnects this helper by its cookie.
                        m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                        // With a single event kind, this simply means the last handler was
                        // removed.
                        if (count <= 1)
                        {
                            // Releases the connection point wrapper.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Both fields cleared so later calls start over.
                            m_aEventSinkHelpers = null;
                        }
                        // One removal per call.
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Throws if the object does not support IConnectionPointContainer; otherwise only stores
        /// it.
        /// </summary>
        public ISEApplicationWindowEvents_EventProvider(object pObj)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pObj;
        }

        #region IDisposable Members
        /// <summary>
        /// Same disposal path as the other providers.
        /// </summary>
        public void Dispose()
        {
            // All of the teardown runs in Finalize.
            this.Finalize();
            // Prevents a second finalization pass after explicit disposal.
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Hands the fields by reference to the shared UnadviseAll routine.
        /// </summary>
        public void Finalize()
        {
            // The lambda casts each entry to the window helper type and returns its cookie.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEApplicationWindowEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
        #endregion
    }


    /// <summary>
    /// Exposes only ISEShortCutMenuEvents to COM because no class interface is generated.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class ISEShortCutMenuEvents_SinkHelper : ISEShortCutMenuEvents
    {
        /// <summary>
        ///_ShortCutMenuEvents.BuildMenu
        ///</summary>
        public ISEShortCutMenuEvents_BuildMenuEventHandler m_BuildMenuDelegate;

        /// <summary>
        /// Zero until the provider stores the cookie from Advise.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// PosList and IDList come in by reference but are passed to the delegate as out, so the
        /// handler never sees their incoming contents and must assign both; the arrays it assigns
        /// are what the host reads back.
        /// </summary>
        public void BuildMenu(string bstrName, ShortCutMenuContextConstants Context, object pDocument, ref Array PosList, ref Array IDList)
        {
            // With no delegate the ref arrays come back as they arrived.
            if (this.m_BuildMenuDelegate != null)
            {
                // bstrName, Context and pDocument go through unchanged.
                this.m_BuildMenuDelegate(bstrName, Context, pDocument, out PosList, out IDList);
            }
            else
            {
                // Returning here leaves both arrays untouched.
                return;
            }
        }

        /// <summary>
        /// Created only by code in this assembly.
        /// </summary>
        internal ISEShortCutMenuEvents_SinkHelper()
        {
            // Matches the default values of the fields.
            this.m_dwCookie = 0;
            this.m_BuildMenuDelegate = null;
        }
    }

    /// <summary>
    ///_ShortCutMenuEvents
    ///</summary>
    internal sealed partial class ISEShortCutMenuEvents_EventProvider : ISEShortCutMenuEvents_Event, IDisposable
    {
        /// <summary>
        /// Used only by Init.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One helper per add_BuildMenu call.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null before the first subscription and after the last removal.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Same lookup-and-create pattern with its own IID bytes.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tempConnectionPoint = null;
            // The byte array goes straight into the Guid constructor.
            Guid connectionPointGuid = new Guid(new byte[]
            {
                46,
                122,
                111,
                144,
                67,
                172,
                157,
                64,
                153,
                51,
                201,
                168,
                139,
                147,
                12,
                153
            });
            // Throws on a failing lookup, leaving both fields null.
            m_ConnectionPointContainer.FindConnectionPoint(ref connectionPointGuid, out tempConnectionPoint);
            // Stored after a successful lookup.
            m_ConnectionPoint = tempConnectionPoint;
            // List created together with the connection point.
            m_aEventSinkHelpers = new ArrayList(); 
        }

        /// <summary>
        ///_ShortCutMenuEvents.BuildMenu
        ///</summary>
        public void add_BuildMenu(ISEShortCutMenuEvents_BuildMenuEventHandler handler)
        {
            // Serializes subscription changes on this provider.
            lock (this)
            {
                // Lookup on first use or after a full release.
                if (null == m_ConnectionPoint)
                    Init();
                // Own helper per handler.
                ISEShortCutMenuEvents_SinkHelper eventSinkHelper = new ISEShortCutMenuEvents_SinkHelper();
                int dwCookie = 0;
                // The host returns this helper's cookie.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                // Stored for later Unadvise.
                eventSinkHelper.m_dwCookie = dwCookie;
                // Set after Advise; earlier calls return with the arrays unchanged.
                eventSinkHelper.m_BuildMenuDelegate = handler;
                // Added after a successful Advise.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        ///_ShortCutMenuEvents.BuildMenu
        ///</summary>
        public void remove_BuildMenu(ISEShortCutMenuEvents_BuildMenuEventHandler handler)
        {
            // Same lock as add_BuildMenu.
            lock (this)
            {
                // No-op when nothing is subscribed.
                if (null == m_aEventSinkHelpers)
                    return;

                // Pre-removal size.
                int count = m_aEventSinkHelpers.Count;
                // First match in subscription order is removed.
                for (int index = 0; index < count; index++)
                {
                    // The list holds only shortcut menu helpers.
                    ISEShortCutMenuEvents_SinkHelper eventSinkHelper = (ISEShortCutMenuEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Delegate equality on target and method.
                    if (null != eventSinkHelper.m_BuildMenuDelegate && eventSinkHelper.m_BuildMenuDelegate.Equals(handler))
                    {
                        // Removed from the list before Unadvise.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Disconnects only this helper.
                        m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                        // True when the last handler has just been removed.
                        if (count <= 1)
                        {
                            // Releases the connection point wrapper.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Both fields reset for the next add_BuildMenu.
                            m_aEventSinkHelpers = null;
                        }
                        // One removal per call.
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Only stores the container; the cast throws if the interface is missing.
        /// </summary>
        public ISEShortCutMenuEvents_EventProvider(object pObj)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pObj;
        }

        #region IDisposable Members
        /// <summary>
        /// Same disposal path as the other providers.
        /// </summary>
        public void Dispose()
        {
            // Teardown runs in Finalize.
            this.Finalize();
            // Skips finalization afterwards.
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Passes both fields by reference to the shared routine.
        /// </summary>
        public void Finalize()
        {
            // The lambda yields each shortcut menu helper's cookie.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEShortCutMenuEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
        #endregion
    }


    /// <summary>
    /// Only ISENewFileUIEvents is visible to COM through this class.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class ISENewFileUIEvents_SinkHelper : ISENewFileUIEvents
    {
        /// <summary>
        ///_NewFileUIEvents.OnNewFileUI
        ///</summary>
        public ISENewFileUIEvents_OnNewFileUIEventHandler m_OnNewFileUIDelegate;

        /// <summary>
        /// Zero until the provider stores the Advise cookie.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Template and StreamName arrive by reference but reach the delegate as out, so the
        /// handler must assign both and cannot read what the host passed; DocType comes by value.
        /// </summary>
        public void OnNewFileUI(DocumentTypeConstants DocType, ref string Template, ref string StreamName)
        {
            // With no handler both strings return as they arrived.
            if (this.m_OnNewFileUIDelegate != null)
            {
                // What the handler assigns to the two strings is what the host reads back.
                this.m_OnNewFileUIDelegate(DocType, out Template, out StreamName);
            }
            else
            {
                // Leaves Template and StreamName unchanged.
                return;
            }
        }

        /// <summary>
        /// Created only by code in this assembly.
        /// </summary>
        internal ISENewFileUIEvents_SinkHelper()
        {
            // Same as the field defaults.
            this.m_dwCookie = 0;
            this.m_OnNewFileUIDelegate = null;
        }
    }


    /// <summary>
    ///_NewFileUIEvents
    ///</summary>
    internal sealed partial class ISENewFileUIEvents_EventProvider : ISENewFileUIEvents_Event, IDisposable
    {
        /// <summary>
        /// Read only by Init.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One helper per add_OnNewFileUI call.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means the next add_ must call Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Same lookup-and-create steps with a different IID.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tempConnectionPoint = null;
            // Sixteen bytes passed to the Guid constructor as they are.
            Guid connectionPointGuid = new Guid(new byte[]
            {
                167,
                136,
                138,
                118,
                23,
                196,
                58,
                69,
                167,
                12,
                250,
                41,
                35,
                121,
                193,
                72
            });
            // A failing lookup throws, leaving the provider unsubscribed.
            m_ConnectionPointContainer.FindConnectionPoint(ref connectionPointGuid, out tempConnectionPoint);
            // Stored only after success.
            m_ConnectionPoint = tempConnectionPoint;
            // List and connection point appear together.
            m_aEventSinkHelpers = new ArrayList();            
        }

        /// <summary>
        ///_NewFileUIEvents.OnNewFileUI
        ///</summary>
        public void add_OnNewFileUI(ISENewFileUIEvents_OnNewFileUIEventHandler handler)
        {
            // Serializes changes on this provider.
            lock (this)
            {
                // Lazy lookup.
                if (null == m_ConnectionPoint)
                    Init();
                // A fresh helper for each handler.
                ISENewFileUIEvents_SinkHelper eventSinkHelper = new ISENewFileUIEvents_SinkHelper();
                int dwCookie = 0;
                // Advise may throw before the helper is listed.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                // Cookie for later Unadvise.
                eventSinkHelper.m_dwCookie = dwCookie;
                // Set after Advise.
                eventSinkHelper.m_OnNewFileUIDelegate = handler;
                // Added after a successful Advise.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        ///_NewFileUIEvents.OnNewFileUI
        ///</summary>
        public void remove_OnNewFileUI(ISENewFileUIEvents_OnNewFileUIEventHandler handler)
        {
            // Same lock.
            lock (this)
            {
                // Returns when nothing is subscribed.
                if (null == m_aEventSinkHelpers)
                    return;

                // Size before removal.
                int count = m_aEventSinkHelpers.Count;
                // Removes the first equal delegate only.
                for (int index = 0; index < count; index++)
                {
                    // The list holds only new-file helpers.
                    ISENewFileUIEvents_SinkHelper eventSinkHelper = (ISENewFileUIEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Equality on target and method.
                    if (null != eventSinkHelper.m_OnNewFileUIDelegate && eventSinkHelper.m_OnNewFileUIDelegate.Equals(handler))
                    {
                        // List removal comes first.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Then this helper's connection is ended.
                        m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                        // The last handler has just been removed.
                        if (count <= 1)
                        {
                            // Releases the connection point wrapper.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Resets for the next subscription.
                            m_aEventSinkHelpers = null;
                        }
                        // One removal per call.
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Stores the container; the lookup waits for the first add_.
        /// </summary>
        public ISENewFileUIEvents_EventProvider(object pObj)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pObj;
        }

        #region IDisposable Members
        /// <summary>
        /// Same disposal path as the other providers.
        /// </summary>
        public void Dispose()
        {
            // Teardown in Finalize.
            this.Finalize();
            // Suppresses the later finalizer call.
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Hands both fields by reference to the shared routine.
        /// </summary>
        public void Finalize()
        {
            // The lambda extracts each new-file helper's cookie.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISENewFileUIEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
        #endregion
    }


    /// <summary>
    /// Only ISEDrawingViewEvents is visible to COM through this class.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class ISEDrawingViewEvents_SinkHelper : ISEDrawingViewEvents
    {
        /// <summary>
        ///_DrawingViewEvents.AfterUpdate
        ///</summary>
        public ISEDrawingViewEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;

        /// <summary>
        /// Zero until the provider stores the cookie.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Forwards Model unchanged; the host gets nothing back.
        /// </summary>
        public void AfterUpdate(object Model)
        {
            // Calls arriving before a delegate is stored end here.
            if (this.m_AfterUpdateDelegate != null)
            {
                this.m_AfterUpdateDelegate(Model);
            }
            else
            {
                // No handler, no effect.
                return;
            }
        }

        /// <summary>
        /// Created only within this assembly.
        /// </summary>
        internal ISEDrawingViewEvents_SinkHelper()
        {
            // Same as the field defaults.
            this.m_dwCookie = 0;
            this.m_AfterUpdateDelegate = null;
        }
    }


    /// <summary>
    ///_DrawingViewEvents
    ///</summary>
    internal sealed partial class ISEDrawingViewEvents_EventProvider : ISEDrawingViewEvents_Event, IDisposable
    {
        /// <summary>
        /// Used only by Init.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One helper per add_AfterUpdate call.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null triggers Init on the next add_AfterUpdate.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Same lookup-and-create steps with its own IID.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tempConnectionPoint = null;
            // The sixteen bytes form the Guid passed to FindConnectionPoint.
            Guid connectionPointGuid = new Guid(new byte[]
            {
                238,
                174,
                147,
                45,
                20,
                59,
                212,
                17,
                164,
                211,
                0,
                4,
                172,
                150,
                149,
                203
            });
            // Throws on failure, leaving both fields null for a retry.
            m_ConnectionPointContainer.FindConnectionPoint(ref connectionPointGuid, out tempConnectionPoint);
            // Stored after success.
            m_ConnectionPoint = tempConnectionPoint;
            // Created together with the connection point.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        ///_DrawingViewEvents.AfterUpdate
        ///</summary>
        public void add_AfterUpdate(ISEDrawingViewEvents_AfterUpdateEventHandler handler)
        {
            // Serializes changes on this provider.
            lock (this)
            {
                // Lazy lookup.
                if (null == m_ConnectionPoint)
                    Init();
                // Own helper per handler.
                ISEDrawingViewEvents_SinkHelper eventSinkHelper = new ISEDrawingViewEvents_SinkHelper();
                int dwCookie = 0;
                // The host returns this helper's cookie.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                // Kept for Unadvise.
                eventSinkHelper.m_dwCookie = dwCookie;
                // Set after Advise.
                eventSinkHelper.m_AfterUpdateDelegate = handler;
                // Listed after Advise succeeded.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        ///_DrawingViewEvents.AfterUpdate
        ///</summary>
        public void remove_AfterUpdate(ISEDrawingViewEvents_AfterUpdateEventHandler handler)
        {
            // Same lock.
            lock (this)
            {
                // No-op when nothing is subscribed.
                if (null == m_aEventSinkHelpers)
                    return;

                // Size before removal.
                int count = m_aEventSinkHelpers.Count;
                // First equal delegate wins.
                for (int index = 0; index < count; index++)
                {
                    // The list holds only drawing view helpers.
                    ISEDrawingViewEvents_SinkHelper eventSinkHelper = (ISEDrawingViewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Equality on target and method.
                    if (null != eventSinkHelper.m_AfterUpdateDelegate && eventSinkHelper.m_AfterUpdateDelegate.Equals(handler))
                    {
                        // Removed from the list first.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Disconnects only this helper.
                        m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                        // True after the last handler is removed.
                        if (count <= 1)
                        {
                            // Releases the connection point wrapper.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Both fields cleared so later calls start over.
                            m_aEventSinkHelpers = null;
                        }
                        // One removal per call.
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Stores the container; throws if it lacks IConnectionPointContainer.
        /// </summary>
        public ISEDrawingViewEvents_EventProvider(object pObj)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pObj;
        }

        #region IDisposable Members
        /// <summary>
        /// Same disposal path as the other providers.
        /// </summary>
        public void Dispose()
        {
            // Teardown in Finalize.
            this.Finalize();
            // Suppresses finalization afterwards.
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Fields passed by reference to the shared routine.
        /// </summary>
        public void Finalize()
        {
            // The lambda returns each drawing view helper's cookie.
            EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEDrawingViewEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
        #endregion
    }


    /// <summary>
    /// Exposes only ISEViewEvents to COM; unlike the other helpers here it carries three delegate
    /// fields, one per view notification.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class ISEViewEvents_SinkHelper : ISEViewEvents
    {
        /// <summary>
        ///_ViewEvents.Changed
        ///</summary>
        public ISEViewEvents_ChangedEventHandler m_ChangedDelegate;

        /// <summary>
        ///_ViewEvents.Destroyed
        ///</summary>
        public ISEViewEvents_DestroyedEventHandler m_DestroyedDelegate;

        /// <summary>
        ///_ViewEvents.StyleChanged
        ///</summary>
        public ISEViewEvents_StyleChangedEventHandler m_StyleChangedDelegate;

        /// <summary>
        /// Zero until a cookie is stored.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Each of the three methods checks only its own delegate, so a helper with only
        /// StyleChanged set ignores Changed.
        /// </summary>
        public void Changed()
        {
            // Null means no handler for this notification.
            if (this.m_ChangedDelegate != null)
            {
                this.m_ChangedDelegate();
            }
            else
            {
                // Ends without effect.
                return;
            }
        }

        /// <summary>
        /// Forwards to the Destroyed delegate alone.
        /// </summary>
        public void Destroyed()
        {
            // Independent of the other two fields.
            if (this.m_DestroyedDelegate != null)
            {
                this.m_DestroyedDelegate();
            }
            else
            {
                // No handler, no effect.
                return;
            }
        }

        /// <summary>
        /// Forwards to the StyleChanged delegate alone.
        /// </summary>
        public void StyleChanged()
        {
            // Independent of the other two fields.
            if (this.m_StyleChangedDelegate != null)
            {
                this.m_StyleChangedDelegate();
            }
            else
            {
                // No handler, no effect.
                return;
            }
        }

        /// <summary>
        /// Created only within this assembly.
        /// </summary>
        internal ISEViewEvents_SinkHelper()
        {
            // Explicitly sets the same values the fields would hold by default.
            this.m_dwCookie = 0;
            this.m_ChangedDelegate = null;
            this.m_DestroyedDelegate = null;
            this.m_StyleChangedDelegate = null;
        }
    }
}
