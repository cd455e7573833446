/*
 * Declares the managed shapes of COM event (source) interfaces, together with the delegates that
 * .NET clients use to receive callbacks from the COM server. Each source interface lists the
 * methods the server calls on a sink object. Most of them carry a Guid that identifies them to
 * COM, and a DispId on every method. Most source interfaces also have a companion _Event
 * interface, tied to them by ComEventInterface and an event provider type, which exposes
 * add/remove pairs taking the delegates declared nearby. Where a source method takes ref
 * parameters, the matching delegate often takes out instead, so those handlers must assign the
 * value before returning.
 */
namespace SolidEdgeFramework
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    ///DISEApplicationWindowEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("25045F7D-965C-11D1-BA90-080036230602")]
    public interface DISEApplicationWindowEvents
    {
        /// <summary>
        /// Every argument is marshalled as a 4-byte unsigned value into a signed int, so any value
        /// at or above 2^31 arrives negative. For example, 0x80000000 arrives as -2147483648 and
        /// has to be cast to uint to get it back. All four parameters are [In], so nothing the sink
        /// does to them reaches the caller.
        /// </summary>
        [DispId(1)]
        void WindowProc([In, MarshalAs(UnmanagedType.U4)] int hWnd, [In, MarshalAs(UnmanagedType.U4)] int Msg, [In, MarshalAs(UnmanagedType.U4)] int wParam, [In, MarshalAs(UnmanagedType.U4)] int lParam);
    }

    /// <summary>
    ///DISEApplicationWindowEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(DISEApplicationWindowEvents), typeof(DISEApplicationWindowEvents_EventProvider))]
    public interface DISEApplicationWindowEvents_Event
    {
        /// <summary>
        /// This is a plain method named add_WindowProc, not a C# event, so callers invoke it
        /// directly instead of using +=. Its DispId 1 equals that of WindowProc on
        /// DISEApplicationWindowEvents.
        /// </summary>
        [DispId(1)]
        void add_WindowProc(DISEApplicationWindowEvents_WindowProcEventHandler handler);

        /// <summary>
        /// Counterpart of add_WindowProc, sharing DispId 1; a handler is detached by calling this
        /// with the delegate that was added.
        /// </summary>
        [DispId(1)]
        void remove_WindowProc(DISEApplicationWindowEvents_WindowProcEventHandler handler);
    }

    /// <summary>
    ///DISECommandBarButtonEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("1D3DA506-9BFF-11D1-BA96-080036230602")]
    public interface DISECommandBarButtonEvents
    {
        /// <summary>
        /// On a dual interface, calls that go through IDispatch pick the method by DispId, while
        /// vtable calls use declaration order. Neither the numbers nor the order of these three
        /// methods can change without breaking one kind of caller.
        /// </summary>
        [DispId(1)]
        void Click();

        /// <summary>
        /// Both values are passed by value, so the sink can only read them and returns nothing to
        /// the caller.
        /// </summary>
        [DispId(2)]
        void Help(int lParam, int bParam);

        /// <summary>
        /// Takes no arguments and returns nothing, so a sink learns nothing from the call beyond
        /// the fact that it happened.
        /// </summary>
        [DispId(3)]
        void UpdateUI();
    }

    /// <summary>
    ///DISECommandBarButtonEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(DISECommandBarButtonEvents), typeof(DISECommandBarButtonEvents_EventProvider))]
    public interface DISECommandBarButtonEvents_Event
    {
        /// <summary>
        /// The add_/remove_ pairs reuse the DispIds of Click, Help and UpdateUI on
        /// DISECommandBarButtonEvents (1, 2, 3), one number per pair. Like the other method-style
        /// companions, they are called directly rather than through +=.
        /// </summary>
        [DispId(1)]
        void add_Click(DISECommandBarButtonEvents_ClickEventHandler handler);

        /// <summary>
        /// Detaches a Click handler; it shares DispId 1 with add_Click.
        /// </summary>
        [DispId(1)]
        void remove_Click(DISECommandBarButtonEvents_ClickEventHandler handler);

        /// <summary>
        /// Help handlers receive the same two ints, by value, that DISECommandBarButtonEvents.Help
        /// takes.
        /// </summary>
        [DispId(2)]
        void add_Help(DISECommandBarButtonEvents_HelpEventHandler handler);

        [DispId(2)]
        void remove_Help(DISECommandBarButtonEvents_HelpEventHandler handler);

        /// <summary>
        /// UpdateUI handlers take no arguments, matching the parameterless source method.
        /// </summary>
        [DispId(3)]
        void add_UpdateUI(DISECommandBarButtonEvents_UpdateUIEventHandler handler);

        [DispId(3)]
        void remove_UpdateUI(DISECommandBarButtonEvents_UpdateUIEventHandler handler);
    }

    /// <summary>
    /// A Click subscriber must match this shape: no parameters and no return value, mirroring
    /// DISECommandBarButtonEvents.Click.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISECommandBarButtonEvents_ClickEventHandler();

    /// <summary>
    /// Keeps the parameter names and by-value ints of the source Help method, so a handler only
    /// reads lParam and bParam.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISECommandBarButtonEvents_HelpEventHandler(
        int lParam,
        int bParam);

    /// <summary>
    /// Parameterless and void, like the UpdateUI source method.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISECommandBarButtonEvents_UpdateUIEventHandler();

    /// <summary>
    ///DISECommandEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    public interface DISECommandEvents
    {
        /// <summary>
        /// This command interface declares no Guid attribute, so its interface ID is not fixed by
        /// this declaration.
        /// </summary>
        [DispId(1)]
        void Activate();

        [DispId(2)]
        void Deactivate();

        /// <summary>
        /// Here Terminate is DispId 3 and Idle is 4, whereas ISECommandEvents numbers Idle 3 and
        /// Terminate 7. The two interfaces cannot share a numbering table, and handlers written for
        /// one do not line up with the other's DispIds.
        /// </summary>
        [DispId(3)]
        void Terminate();

        /// <summary>
        /// updateStatusBar is passed by reference, so a value the sink assigns is copied back to
        /// the caller. A sink that leaves it alone hands back the value the caller passed in.
        /// </summary>
        [DispId(4)]
        void Idle(int action, ref bool updateStatusBar);

        /// <summary>
        /// keyCode is passed by reference, so the sink may replace the key code the caller sees
        /// after the call. shift is passed by value and reaches the sink only as input.
        /// </summary>
        [DispId(5)]
        void KeyDown(ref short keyCode, short shift);

        /// <summary>
        /// keyAscii is passed by reference, so the sink can read the character code and substitute
        /// another one.
        /// </summary>
        [DispId(6)]
        void KeyPress(ref short keyAscii);

        /// <summary>
        /// Same shape as KeyDown: keyCode is read-write, and shift is input only.
        /// </summary>
        [DispId(7)]
        void KeyUp(ref short keyCode, short shift);
    }

    /// <summary>
    /// Activate, Deactivate and Terminate handlers share one shape: no parameters, no result.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISECommandEvents_ActivateEventHandler();

    [CLSCompliant(false)]
    public delegate void DISECommandEvents_DeactivateEventHandler();

    [CLSCompliant(false)]
    public delegate void DISECommandEvents_TerminateEventHandler();

    /// <summary>
    /// updateStatusBar stays ref here, matching the source method, so a handler can read the
    /// incoming flag as well as set it.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISECommandEvents_IdleEventHandler(
        int action,
        ref bool updateStatusBar);

    /// <summary>
    /// keyCode keeps its ref direction, so a handler that assigns it changes what the caller
    /// receives; shift is a copy.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISECommandEvents_KeyDownEventHandler(
        ref short keyCode,
        short shift);

    /// <summary>
    /// A handler may overwrite keyAscii; the new value flows back through the ref parameter.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISECommandEvents_KeyPressEventHandler(
        ref short keyAscii);

    /// <summary>
    /// Mirrors the KeyDown delegate exactly; only the event it is paired with differs.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISECommandEvents_KeyUpEventHandler(
        ref short keyCode,
        short shift);

    /// <summary>
    ///DISECommandWindowEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("3B77DE45-6B3E-11D1-919E-08003601BE21")]
    public interface DISECommandWindowEvents
    {
        /// <summary>
        /// f is the only by-reference parameter, so it is the one value the sink can hand back to
        /// the caller. a and b arrive as object, and c, d and e are ints passed by value.
        /// </summary>
        [DispId(1)]
        void WindowProc(object a, object b, int c, int d, int e, ref int f);
    }

    /// <summary>
    ///DISECommandWindowEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(DISECommandWindowEvents), typeof(DISECommandWindowEvents_EventProvider))]
    public interface DISECommandWindowEvents_Event
    {
        /// <summary>
        /// Declared as a C# event, which the compiler turns into add_WindowProc and
        /// remove_WindowProc accessors. Subscribers therefore use += and -= here rather than
        /// calling those methods by name.
        /// </summary>
        [DispId(1)]
        event DISECommandWindowEvents_WindowProcEventHandler WindowProc;
    }

    /// <summary>
    /// In this delegate f is out, while the source method takes it by ref. A handler cannot read
    /// the value the caller passed and must assign f on every path before returning, or it will not
    /// compile.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISECommandWindowEvents_WindowProcEventHandler(
        object a,
        object b,
        int c,
        int d,
        int e,
        out int f);

    /// <summary>
    ///DISEDocumentEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("0EA0D1F2-A199-11D1-AECC-08003616CE02")]
    public interface DISEDocumentEvents
    {
        /// <summary>
        /// The DispIds 1 to 4 here match those of ISEDocumentEvents, but the Guid differs, so the
        /// two are separate COM interfaces. A sink is reached only through the interface whose ID
        /// the connection was made for.
        /// </summary>
        [DispId(1)]
        void BeforeClose();

        /// <summary>
        /// BeforeSave and AfterSave take no arguments, so a sink cannot tell from the call itself
        /// which save it is seeing.
        /// </summary>
        [DispId(2)]
        void BeforeSave();

        [DispId(3)]
        void AfterSave();

        /// <summary>
        /// The selection arrives as a late-bound object; a sink has to cast it or use late binding
        /// to inspect it.
        /// </summary>
        [DispId(4)]
        void SelectSetChanged(object Selected);
    }

    /// <summary>
    ///DISEDocumentEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(DISEDocumentEvents), typeof(DISEDocumentEvents_EventProvider))]
    public interface DISEDocumentEvents_Event
    {
        /// <summary>
        /// Each event gets an add_/remove_ pair carrying the source method's DispId. BeforeClose is
        /// 1, BeforeSave 2, AfterSave 3 and SelectSetChanged 4.
        /// </summary>
        [DispId(1)]
        void add_BeforeClose(DISEDocumentEvents_BeforeCloseEventHandler handler);

        [DispId(1)]
        void remove_BeforeClose(DISEDocumentEvents_BeforeCloseEventHandler handler);

        [DispId(2)]
        void add_BeforeSave(DISEDocumentEvents_BeforeSaveEventHandler handler);

        [DispId(2)]
        void remove_BeforeSave(DISEDocumentEvents_BeforeSaveEventHandler handler);

        /// <summary>
        /// AfterSave handlers use the parameterless DISEDocumentEvents_AfterSaveEventHandler below.
        /// </summary>
        [DispId(3)]
        void add_AfterSave(DISEDocumentEvents_AfterSaveEventHandler handler);

        [DispId(3)]
        void remove_AfterSave(DISEDocumentEvents_AfterSaveEventHandler handler);

        /// <summary>
        /// SelectSetChanged is the only event of this interface whose handler receives an argument.
        /// </summary>
        [DispId(4)]
        void add_SelectSetChanged(DISEDocumentEvents_SelectSetChangedEventHandler handler);

        [DispId(4)]
        void remove_SelectSetChanged(DISEDocumentEvents_SelectSetChangedEventHandler handler);
    }

    /// <summary>
    /// Parameterless handler for BeforeClose, matching the source method.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISEDocumentEvents_BeforeCloseEventHandler();

    [CLSCompliant(false)]
    public delegate void DISEDocumentEvents_BeforeSaveEventHandler();

    /// <summary>
    /// Parameterless handler for AfterSave; nothing is returned to the caller.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISEDocumentEvents_AfterSaveEventHandler();

    /// <summary>
    /// Passes the selection through unchanged as object, as the source method does.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISEDocumentEvents_SelectSetChangedEventHandler(
        object Selected);

    /// <summary>
    ///DISEFileUIEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("ECC667A2-A4AA-11D1-AECC-08003616CE02")]
    public interface DISEFileUIEvents
    {
        /// <summary>
        /// Both strings are marshalled as BSTRs in both directions. The sink sees the caller's
        /// current FolderPath and Template, and any new string it assigns replaces the caller's
        /// value on return.
        /// </summary>
        [DispId(1)]
        void OnFileOpenUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath, [MarshalAs(UnmanagedType.BStr)] ref string Template);

        /// <summary>
        /// FolderPath and PathName are read-write BSTRs, so the sink can change either one before
        /// the caller continues.
        /// </summary>
        [DispId(2)]
        void OnFileSaveAsUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath, [MarshalAs(UnmanagedType.BStr)] ref string PathName);

        /// <summary>
        /// Same parameter shape as OnFileOpenUI, but under DispId 3.
        /// </summary>
        [DispId(3)]
        void OnFileNewUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath, [MarshalAs(UnmanagedType.BStr)] ref string Template);

        /// <summary>
        /// Besides the two BSTR paths, Resolution, ColorDepth and ImageQuality are all passed by
        /// reference. The sink can therefore read and replace all five values.
        /// </summary>
        [DispId(4)]
        void OnFileSaveAsImageUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath, [MarshalAs(UnmanagedType.BStr)] ref string PathName, ref int Resolution, ref int ColorDepth, ref SeImageQualityType ImageQuality);

        /// <summary>
        /// Two read-write BSTRs, laid out like OnFileSaveAsUI.
        /// </summary>
        [DispId(5)]
        void OnPlacePartUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath, [MarshalAs(UnmanagedType.BStr)] ref string PathName);

        /// <summary>
        /// The only method here with three strings; FolderPath, Template and PathName can all be
        /// replaced by the sink.
        /// </summary>
        [DispId(6)]
        void OnCreateInPlacePartUI([MarshalAs(UnmanagedType.BStr)] ref string FolderPath, [MarshalAs(UnmanagedType.BStr)] ref string Template, [MarshalAs(UnmanagedType.BStr)] ref string PathName);
    }

    /// <summary>
    ///DISEFileUIEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(DISEFileUIEvents), typeof(DISEFileUIEvents_EventProvider))]
    public interface DISEFileUIEvents_Event
    {
        /// <summary>
        /// The six add_/remove_ pairs follow the DispIds 1 to 6 of DISEFileUIEvents, one number per
        /// event.
        /// </summary>
        [DispId(1)]
        void add_OnFileOpenUI(DISEFileUIEvents_OnFileOpenUIEventHandler handler);

        [DispId(1)]
        void remove_OnFileOpenUI(DISEFileUIEvents_OnFileOpenUIEventHandler handler);

        [DispId(2)]
        void add_OnFileSaveAsUI(DISEFileUIEvents_OnFileSaveAsUIEventHandler handler);

        [DispId(2)]
        void remove_OnFileSaveAsUI(DISEFileUIEvents_OnFileSaveAsUIEventHandler handler);

        [DispId(3)]
        void add_OnFileNewUI(DISEFileUIEvents_OnFileNewUIEventHandler handler);

        [DispId(3)]
        void remove_OnFileNewUI(DISEFileUIEvents_OnFileNewUIEventHandler handler);

        /// <summary>
        /// The handler type for this pair has to match the five-parameter OnFileSaveAsImageUI
        /// signature.
        /// </summary>
        [DispId(4)]
        void add_OnFileSaveAsImageUI(DISEFileUIEvents_OnFileSaveAsImageUIEventHandler handler);

        [DispId(4)]
        void remove_OnFileSaveAsImageUI(DISEFileUIEvents_OnFileSaveAsImageUIEventHandler handler);

        [DispId(5)]
        void add_OnPlacePartUI(DISEFileUIEvents_OnPlacePartUIEventHandler handler);

        [DispId(5)]
        void remove_OnPlacePartUI(DISEFileUIEvents_OnPlacePartUIEventHandler handler);

        [DispId(6)]
        void add_OnCreateInPlacePartUI(DISEFileUIEvents_OnCreateInPlacePartUIEventHandler handler);

        [DispId(6)]
        void remove_OnCreateInPlacePartUI(DISEFileUIEvents_OnCreateInPlacePartUIEventHandler handler);
    }

    /// <summary>
    ///DISEViewEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("5BDAAD32-966B-11D1-AECB-08003616CE02")]
    public interface DISEViewEvents
    {
        /// <summary>
        /// The Guid differs from that of ISEViewEvents, while the three methods and their DispIds
        /// are the same. Each interface is therefore a separate connection target.
        /// </summary>
        [DispId(1)]
        void Changed();

        [DispId(2)]
        void Destroyed();

        /// <summary>
        /// StyleChanged, like Changed and Destroyed, carries no arguments.
        /// </summary>
        [DispId(3)]
        void StyleChanged();
    }

    /// <summary>
    ///DISEViewEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(DISEViewEvents), typeof(DISEViewEvents_EventProvider))]
    public interface DISEViewEvents_Event
    {
        /// <summary>
        /// The pairs reuse DispIds 1 to 3 from DISEViewEvents.
        /// </summary>
        [DispId(1)]
        void add_Changed(DISEViewEvents_ChangedEventHandler handler);

        [DispId(1)]
        void remove_Changed(DISEViewEvents_ChangedEventHandler handler);

        [DispId(2)]
        void add_Destroyed(DISEViewEvents_DestroyedEventHandler handler);

        [DispId(2)]
        void remove_Destroyed(DISEViewEvents_DestroyedEventHandler handler);

        [DispId(3)]
        void add_StyleChanged(DISEViewEvents_StyleChangedEventHandler handler);

        [DispId(3)]
        void remove_StyleChanged(DISEViewEvents_StyleChangedEventHandler handler);
    }

    /// <summary>
    /// All three view delegates are parameterless and void, so a handler gets no data from the
    /// call.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void DISEViewEvents_ChangedEventHandler();

    [CLSCompliant(false)]
    public delegate void DISEViewEvents_DestroyedEventHandler();

    [CLSCompliant(false)]
    public delegate void DISEViewEvents_StyleChangedEventHandler();

    /// <summary>
    ///ISEAddInEdgeBarEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("6574DB79-DC47-4A1B-8F54-32B332037D7F")]
    public interface ISEAddInEdgeBarEvents
    {
        /// <summary>
        /// AddPage and RemovePage each pass one object by value; the sink receives it but cannot
        /// replace it for the caller.
        /// </summary>
        [DispId(1)]
        void AddPage(object a);

        [DispId(2)]
        void RemovePage(object a);

        /// <summary>
        /// c is passed by reference, so it is the value the sink reports back. a is an object and b
        /// a string, both input only.
        /// </summary>
        [DispId(3)]
        void IsPageDisplayable(object a, string b, ref bool c);
    }

    /// <summary>
    ///ISEAddInEdgeBarEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEAddInEdgeBarEvents), typeof(ISEAddInEdgeBarEvents_EventProvider))]
    public interface ISEAddInEdgeBarEvents_Event
    {
        /// <summary>
        /// DispId 1 matches AddPage on ISEAddInEdgeBarEvents.
        /// </summary>
        [DispId(1)]
        void add_AddPage(ISEAddInEdgeBarEvents_AddPageEventHandler handler);

        [DispId(1)]
        void remove_AddPage(ISEAddInEdgeBarEvents_AddPageEventHandler handler);

        /// <summary>
        /// These pairs are declared in the order 1, 3, 2 rather than 1, 2, 3. The DispId on each
        /// pair still equals that of the source method with the same name.
        /// </summary>
        [DispId(3)]
        void add_IsPageDisplayable(ISEAddInEdgeBarEvents_IsPageDisplayableEventHandler handler);

        [DispId(3)]
        void remove_IsPageDisplayable(ISEAddInEdgeBarEvents_IsPageDisplayableEventHandler handler);

        /// <summary>
        /// RemovePage keeps DispId 2 even though it is declared after the IsPageDisplayable pair.
        /// </summary>
        [DispId(2)]
        void add_RemovePage(ISEAddInEdgeBarEvents_RemovePageEventHandler handler);

        [DispId(2)]
        void remove_RemovePage(ISEAddInEdgeBarEvents_RemovePageEventHandler handler);
    }

    /// <summary>
    /// One object argument, by value, matching the source AddPage.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAddInEdgeBarEvents_AddPageEventHandler(
        object a);

    [CLSCompliant(false)]
    public delegate void ISEAddInEdgeBarEvents_RemovePageEventHandler(
        object a);

    /// <summary>
    /// In this delegate c is out where the source takes it by ref. A handler must assign c before
    /// returning and cannot read the caller's value.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAddInEdgeBarEvents_IsPageDisplayableEventHandler(
        object a,
        string b,
        out bool c);

    /// <summary>
    ///ISEAddInEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("0F539244-4816-11D2-B5AC-080036E8B802")]
    public interface ISEAddInEvents
    {
        /// <summary>
        /// Carries one int by value and returns nothing.
        /// </summary>
        [DispId(1)]
        void OnCommand(int a);

        /// <summary>
        /// Three ints, all by value, so the sink only reads them.
        /// </summary>
        [DispId(2)]
        void OnCommandHelp(int a, int b, int c);

        /// <summary>
        /// a is input only, while b, c and d are by reference. The sink can read and replace two
        /// ints and one string that go back to the caller.
        /// </summary>
        [DispId(3)]
        void OnCommandUpdateUI(int a, ref int b, ref string c, ref int d);
    }

    /// <summary>
    ///ISEAddInEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEAddInEvents), typeof(ISEAddInEvents_EventProvider))]
    public interface ISEAddInEvents_Event
    {
        /// <summary>
        /// The three pairs follow DispIds 1 to 3 of ISEAddInEvents.
        /// </summary>
        [DispId(1)]
        void add_OnCommand(ISEAddInEvents_OnCommandEventHandler handler);

        [DispId(1)]
        void remove_OnCommand(ISEAddInEvents_OnCommandEventHandler handler);

        [DispId(2)]
        void add_OnCommandHelp(ISEAddInEvents_OnCommandHelpEventHandler handler);

        [DispId(2)]
        void remove_OnCommandHelp(ISEAddInEvents_OnCommandHelpEventHandler handler);

        /// <summary>
        /// The handler for this pair must follow the mixed ref/out shape declared below.
        /// </summary>
        [DispId(3)]
        void add_OnCommandUpdateUI(ISEAddInEvents_OnCommandUpdateUIEventHandler handler);

        [DispId(3)]
        void remove_OnCommandUpdateUI(ISEAddInEvents_OnCommandUpdateUIEventHandler handler);
    }

    /// <summary>
    /// One int by value, the same as the source OnCommand.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAddInEvents_OnCommandEventHandler(
        int a);

    /// <summary>
    /// Three by-value ints, the same as OnCommandHelp.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAddInEvents_OnCommandHelpEventHandler(
        int a,
        int b,
        int c);

    /// <summary>
    /// b and d stay ref, as in the source method, but c becomes out. A handler must assign c on
    /// every path (null satisfies the compiler) and cannot read the string the caller passed.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAddInEvents_OnCommandUpdateUIEventHandler(
        int a,
        ref int b,
        out string c,
        ref int d);

    /// <summary>
    ///ISEApplicationEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEApplicationEvents), typeof(ISEApplicationEvents_EventProvider))]
    public interface ISEApplicationEvents_Event
    {
        /// <summary>
        /// DispIds in this interface run from 19 to 34 rather than from 1. Each add_/remove_ pair
        /// uses one number, and no two events share a number.
        /// </summary>
        [DispId(19)]
        void add_AfterActiveDocumentChange(ISEApplicationEvents_AfterActiveDocumentChangeEventHandler handler);

        [DispId(19)]
        void remove_AfterActiveDocumentChange(ISEApplicationEvents_AfterActiveDocumentChangeEventHandler handler);

        /// <summary>
        /// AfterCommandRun is DispId 20; its handler receives the command as an int.
        /// </summary>
        [DispId(20)]
        void add_AfterCommandRun(ISEApplicationEvents_AfterCommandRunEventHandler handler);

        [DispId(20)]
        void remove_AfterCommandRun(ISEApplicationEvents_AfterCommandRunEventHandler handler);

        /// <summary>
        /// AfterDocumentOpen is DispId 21 here, while ISEApplicationV8AfterDocumentOpenEvent gives
        /// a method with the same argument DispId 1.
        /// </summary>
        [DispId(21)]
        void add_AfterDocumentOpen(ISEApplicationEvents_AfterDocumentOpenEventHandler handler);

        [DispId(21)]
        void remove_AfterDocumentOpen(ISEApplicationEvents_AfterDocumentOpenEventHandler handler);

        [DispId(22)]
        void add_AfterDocumentPrint(ISEApplicationEvents_AfterDocumentPrintEventHandler handler);

        [DispId(22)]
        void remove_AfterDocumentPrint(ISEApplicationEvents_AfterDocumentPrintEventHandler handler);

        [DispId(23)]
        void add_AfterDocumentSave(ISEApplicationEvents_AfterDocumentSaveEventHandler handler);

        [DispId(23)]
        void remove_AfterDocumentSave(ISEApplicationEvents_AfterDocumentSaveEventHandler handler);

        [DispId(24)]
        void add_AfterEnvironmentActivate(ISEApplicationEvents_AfterEnvironmentActivateEventHandler handler);

        [DispId(24)]
        void remove_AfterEnvironmentActivate(ISEApplicationEvents_AfterEnvironmentActivateEventHandler handler);

        /// <summary>
        /// AfterNewDocumentOpen is DispId 25 and has a separate handler type from
        /// AfterDocumentOpen, though both take one object.
        /// </summary>
        [DispId(25)]
        void add_AfterNewDocumentOpen(ISEApplicationEvents_AfterNewDocumentOpenEventHandler handler);

        [DispId(25)]
        void remove_AfterNewDocumentOpen(ISEApplicationEvents_AfterNewDocumentOpenEventHandler handler);

        [DispId(26)]
        void add_AfterNewWindow(ISEApplicationEvents_AfterNewWindowEventHandler handler);

        [DispId(26)]
        void remove_AfterNewWindow(ISEApplicationEvents_AfterNewWindowEventHandler handler);

        [DispId(27)]
        void add_AfterWindowActivate(ISEApplicationEvents_AfterWindowActivateEventHandler handler);

        [DispId(27)]
        void remove_AfterWindowActivate(ISEApplicationEvents_AfterWindowActivateEventHandler handler);

        /// <summary>
        /// BeforeCommandRun is DispId 28; it pairs with AfterCommandRun (20) and takes the same
        /// int.
        /// </summary>
        [DispId(28)]
        void add_BeforeCommandRun(ISEApplicationEvents_BeforeCommandRunEventHandler handler);

        [DispId(28)]
        void remove_BeforeCommandRun(ISEApplicationEvents_BeforeCommandRunEventHandler handler);

        [DispId(29)]
        void add_BeforeDocumentClose(ISEApplicationEvents_BeforeDocumentCloseEventHandler handler);

        [DispId(29)]
        void remove_BeforeDocumentClose(ISEApplicationEvents_BeforeDocumentCloseEventHandler handler);

        [DispId(30)]
        void add_BeforeDocumentPrint(ISEApplicationEvents_BeforeDocumentPrintEventHandler handler);

        [DispId(30)]
        void remove_BeforeDocumentPrint(ISEApplicationEvents_BeforeDocumentPrintEventHandler handler);

        [DispId(31)]
        void add_BeforeEnvironmentDeactivate(ISEApplicationEvents_BeforeEnvironmentDeactivateEventHandler handler);

        [DispId(31)]
        void remove_BeforeEnvironmentDeactivate(ISEApplicationEvents_BeforeEnvironmentDeactivateEventHandler handler);

        [DispId(32)]
        void add_BeforeWindowDeactivate(ISEApplicationEvents_BeforeWindowDeactivateEventHandler handler);

        [DispId(32)]
        void remove_BeforeWindowDeactivate(ISEApplicationEvents_BeforeWindowDeactivateEventHandler handler);

        /// <summary>
        /// BeforeQuit is DispId 33, the only event in this interface whose handler takes no
        /// parameters.
        /// </summary>
        [DispId(33)]
        void add_BeforeQuit(ISEApplicationEvents_BeforeQuitEventHandler handler);

        [DispId(33)]
        void remove_BeforeQuit(ISEApplicationEvents_BeforeQuitEventHandler handler);

        /// <summary>
        /// BeforeDocumentSave is declared last and has the highest DispId, 34.
        /// </summary>
        [DispId(34)]
        void add_BeforeDocumentSave(ISEApplicationEvents_BeforeDocumentSaveEventHandler handler);

        [DispId(34)]
        void remove_BeforeDocumentSave(ISEApplicationEvents_BeforeDocumentSaveEventHandler handler);
    }

    /// <summary>
    /// The active document arrives as a late-bound object.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterActiveDocumentChangeEventHandler(
        object Document);

    /// <summary>
    /// CommandID is an int passed by value; a handler cannot send a value back through it.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterCommandRunEventHandler(
        int CommandID);

    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterDocumentOpenEventHandler(
        object Document);

    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterDocumentPrintEventHandler(
        object Document);

    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterDocumentSaveEventHandler(
        object Document);

    /// <summary>
    /// The environment is passed as object, as with the other Before/After environment events.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterEnvironmentActivateEventHandler(
        object Environment);

    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterNewDocumentOpenEventHandler(
        object Document);

    /// <summary>
    /// The new window is passed as object.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterNewWindowEventHandler(
        object Window);

    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_AfterWindowActivateEventHandler(
        object Window);

    /// <summary>
    /// Same shape as the AfterCommandRun delegate, but a distinct type, so one cannot be passed
    /// where the other is expected.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_BeforeCommandRunEventHandler(
        int CommandID);

    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_BeforeDocumentCloseEventHandler(
        object Document);

    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_BeforeDocumentPrintEventHandler(
        object Document);

    /// <summary>
    /// The environment being left is passed as object.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_BeforeEnvironmentDeactivateEventHandler(
        object Environment);

    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_BeforeWindowDeactivateEventHandler(
        object Window);

    /// <summary>
    /// No parameters; a handler receives no document or window.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_BeforeQuitEventHandler();

    /// <summary>
    /// The document about to be saved is passed as object; the delegate returns void, so a handler
    /// returns no result.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationEvents_BeforeDocumentSaveEventHandler(
        object Document);

    /// <summary>
    ///ISEApplicationV8AfterDocumentOpenEvent
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("7CD4B08C-FD20-4DDE-8B3B-19D4DB129EDE")]
    public interface ISEApplicationV8AfterDocumentOpenEvent
    {
        /// <summary>
        /// Its one method takes the same object argument as the AfterDocumentOpen event of
        /// ISEApplicationEvents_Event, but on its own interface with DispId 1. A sink for this
        /// interface receives only this one callback.
        /// </summary>
        [DispId(1)]
        void AfterDocumentOpen(object Document);
    }

    /// <summary>
    ///ISEApplicationV8AfterDocumentOpenEvent
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEApplicationV8AfterDocumentOpenEvent), typeof(ISEApplicationV8AfterDocumentOpenEvent_EventProvider))]
    public interface ISEApplicationV8AfterDocumentOpenEvent_Event
    {
        /// <summary>
        /// DispId 1 here matches AfterDocumentOpen on the source interface, not the DispId 21 used
        /// in ISEApplicationEvents_Event.
        /// </summary>
        [DispId(1)]
        void add_AfterDocumentOpen(ISEApplicationV8AfterDocumentOpenEvent_AfterDocumentOpenEventHandler handler);

        [DispId(1)]
        void remove_AfterDocumentOpen(ISEApplicationV8AfterDocumentOpenEvent_AfterDocumentOpenEventHandler handler);
    }

    /// <summary>
    /// Has the same shape as ISEApplicationEvents_AfterDocumentOpenEventHandler but is a separate
    /// delegate type, so the two are not interchangeable.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationV8AfterDocumentOpenEvent_AfterDocumentOpenEventHandler(
        object Document);

    /// <summary>
    ///ISEApplicationWindowEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("25045F7B-965C-11D1-BA90-080036230602")]
    public interface ISEApplicationWindowEvents
    {
        /// <summary>
        /// Unlike DISEApplicationWindowEvents.WindowProc, these ints have no U4 marshalling
        /// attribute, so they cross as ordinary 4-byte signed integers. The interface also has a
        /// different Guid.
        /// </summary>
        [DispId(1)]
        void WindowProc(int hWnd, int msg, int wParam, int lParam);
    }

    /// <summary>
    ///ISEApplicationWindowEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEApplicationWindowEvents), typeof(ISEApplicationWindowEvents_EventProvider))]
    public interface ISEApplicationWindowEvents_Event
    {
        /// <summary>
        /// Handlers take four signed ints, matching the source method's default marshalling.
        /// </summary>
        [DispId(1)]
        void add_WindowProc(ISEApplicationWindowEvents_WindowProcEventHandler handler);

        [DispId(1)]
        void remove_WindowProc(ISEApplicationWindowEvents_WindowProcEventHandler handler);
    }

    /// <summary>
    /// The four ints arrive by value, so a handler returns nothing to the caller.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEApplicationWindowEvents_WindowProcEventHandler(
        int hWnd,
        int msg,
        int wParam,
        int lParam);

    /// <summary>
    ///ISEAssemblyRecomputeEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("F865F7BD-8D49-11D3-A3E6-0004AC969A5D")]
    public interface ISEAssemblyRecomputeEvents
    {
        /// <summary>
        /// BeforeRecompute and AfterRecompute each pass a single object by value.
        /// </summary>
        [DispId(1)]
        void BeforeRecompute(object a);

        [DispId(2)]
        void AfterRecompute(object a);

        /// <summary>
        /// AfterAdd and BeforeDelete share one shape: two objects and an ObjectType, all by value.
        /// </summary>
        [DispId(3)]
        void AfterAdd(object a, object b, ObjectType c);

        [DispId(4)]
        void BeforeDelete(object a, object b, ObjectType c);

        /// <summary>
        /// AfterModify is the only method here with a fourth argument, of type
        /// seAssemblyEventConstants.
        /// </summary>
        [DispId(5)]
        void AfterModify(object a, object b, ObjectType c, seAssemblyEventConstants d);
    }

    /// <summary>
    ///ISEAssemblyRecomputeEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEAssemblyRecomputeEvents), typeof(ISEAssemblyRecomputeEvents_EventProvider))]
    public interface ISEAssemblyRecomputeEvents_Event
    {
        /// <summary>
        /// These are C# events, so the compiler generates add_/remove_ accessors for them and
        /// clients subscribe with += and -=.
        /// </summary>
        [DispId(1)]
        event ISEAssemblyRecomputeEvents_BeforeRecomputeEventHandler BeforeRecompute;

        [DispId(2)]
        event ISEAssemblyRecomputeEvents_AfterRecomputeEventHandler AfterRecompute;

        [DispId(3)]
        event ISEAssemblyRecomputeEvents_AfterAddEventHandler AfterAdd;

        [DispId(4)]
        event ISEAssemblyRecomputeEvents_BeforeDeleteEventHandler BeforeDelete;

        /// <summary>
        /// The AfterModify event's delegate carries the extra seAssemblyEventConstants argument.
        /// </summary>
        [DispId(5)]
        event ISEAssemblyRecomputeEvents_AfterModifyEventHandler AfterModify;
    }

    /// <summary>
    /// One object argument, as in the source BeforeRecompute.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAssemblyRecomputeEvents_BeforeRecomputeEventHandler(
        object a);

    [CLSCompliant(false)]
    public delegate void ISEAssemblyRecomputeEvents_AfterRecomputeEventHandler(
        object a);

    /// <summary>
    /// Parameter order and types match AfterAdd on the source interface: object, object,
    /// ObjectType.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAssemblyRecomputeEvents_AfterAddEventHandler(
        object a,
        object b,
        ObjectType c);

    /// <summary>
    /// Same shape as the AfterAdd delegate, but declared as a separate type.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAssemblyRecomputeEvents_BeforeDeleteEventHandler(
        object a,
        object b,
        ObjectType c);

    /// <summary>
    /// The four parameters line up with the source AfterModify, all by value.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEAssemblyRecomputeEvents_AfterModifyEventHandler(
        object a,
        object b,
        ObjectType c,
        seAssemblyEventConstants d);

    /// <summary>
    ///ISECommandBarButtonEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("5A1831F0-9DA4-11D1-BA98-080036230602")]
    public interface ISECommandBarButtonEvents
    {
        /// <summary>
        /// Same three methods and DispIds as DISECommandBarButtonEvents, but under a different Guid
        /// and with Help's parameters named a and b.
        /// </summary>
        [DispId(1)]
        void Click();

        [DispId(2)]
        void Help(int a, int b);

        [DispId(3)]
        void UpdateUI();
    }

    /// <summary>
    ///ISECommandBarButtonEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISECommandBarButtonEvents), typeof(ISECommandBarButtonEvents_EventProvider))]
    public interface ISECommandBarButtonEvents_Event
    {
        /// <summary>
        /// Declared as C# events, so subscribers use += here, whereas
        /// DISECommandBarButtonEvents_Event is driven through add_/remove_ methods.
        /// </summary>
        [DispId(1)]
        event ISECommandBarButtonEvents_ClickEventHandler Click;

        [DispId(2)]
        event ISECommandBarButtonEvents_HelpEventHandler Help;

        [DispId(3)]
        event ISECommandBarButtonEvents_UpdateUIEventHandler UpdateUI;
    }

    /// <summary>
    /// Parameterless and void, matching ISECommandBarButtonEvents.Click.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISECommandBarButtonEvents_ClickEventHandler();

    /// <summary>
    /// Two ints by value; a handler only reads them.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISECommandBarButtonEvents_HelpEventHandler(
        int a,
        int b);

    [CLSCompliant(false)]
    public delegate void ISECommandBarButtonEvents_UpdateUIEventHandler();

    /// <summary>
    ///ISECommandEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("19466B47-2A10-11D1-BA2E-080036230602")]
    public interface ISECommandEvents
    {
        /// <summary>
        /// The seven methods take DispIds 1 to 7 in declaration order, with Terminate last. The
        /// order differs from DISECommandEvents.
        /// </summary>
        [DispId(1)]
        void Activate();

        [DispId(2)]
        void Deactivate();

        /// <summary>
        /// bStop is passed by reference, so the sink can set it and the caller sees the change.
        /// </summary>
        [DispId(3)]
        void Idle(int lCount, ref bool bStop);

        /// <summary>
        /// nKey can be replaced by the sink; lParam is a by-value short.
        /// </summary>
        [DispId(4)]
        void KeyDown(ref short nKey, short lParam);

        /// <summary>
        /// nKey is read-write, so the sink may swap the character the caller gets back.
        /// </summary>
        [DispId(5)]
        void KeyPress(ref short nKey);

        [DispId(6)]
        void KeyUp(ref short nKey, short lParam);

        /// <summary>
        /// Terminate is DispId 7 here, not 3 as in DISECommandEvents.
        /// </summary>
        [DispId(7)]
        void Terminate();
    }

    /// <summary>
    ///ISECommandEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISECommandEvents), typeof(ISECommandEvents_EventProvider))]
    public interface ISECommandEvents_Event
    {
        /// <summary>
        /// Each pair carries the DispId of its source method, from Activate at 1 to Terminate at 7.
        /// </summary>
        [DispId(1)]
        void add_Activate(ISECommandEvents_ActivateEventHandler handler);

        [DispId(1)]
        void remove_Activate(ISECommandEvents_ActivateEventHandler handler);

        [DispId(2)]
        void add_Deactivate(ISECommandEvents_DeactivateEventHandler handler);

        [DispId(2)]
        void remove_Deactivate(ISECommandEvents_DeactivateEventHandler handler);

        /// <summary>
        /// The Idle handler type below turns bStop into an out parameter.
        /// </summary>
        [DispId(3)]
        void add_Idle(ISECommandEvents_IdleEventHandler handler);

        [DispId(3)]
        void remove_Idle(ISECommandEvents_IdleEventHandler handler);

        /// <summary>
        /// KeyDown handlers keep nKey as ref, like the source.
        /// </summary>
        [DispId(4)]
        void add_KeyDown(ISECommandEvents_KeyDownEventHandler handler);

        [DispId(4)]
        void remove_KeyDown(ISECommandEvents_KeyDownEventHandler handler);

        [DispId(5)]
        void add_KeyPress(ISECommandEvents_KeyPressEventHandler handler);

        [DispId(5)]
        void remove_KeyPress(ISECommandEvents_KeyPressEventHandler handler);

        [DispId(6)]
        void add_KeyUp(ISECommandEvents_KeyUpEventHandler handler);

        [DispId(6)]
        void remove_KeyUp(ISECommandEvents_KeyUpEventHandler handler);

        [DispId(7)]
        void add_Terminate(ISECommandEvents_TerminateEventHandler handler);

        [DispId(7)]
        void remove_Terminate(ISECommandEvents_TerminateEventHandler handler);
    }

    [CLSCompliant(false)]
    public delegate void ISECommandEvents_ActivateEventHandler();

    [CLSCompliant(false)]
    public delegate void ISECommandEvents_DeactivateEventHandler();

    /// <summary>
    /// bStop is out here while the source passes it by ref. Every handler must assign it on all
    /// paths and cannot see what the caller passed in.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISECommandEvents_IdleEventHandler(
        int lCount,
        out bool bStop);

    /// <summary>
    /// nKey stays ref, so handlers can read and change the key value.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISECommandEvents_KeyDownEventHandler(
        ref short nKey,
        short lParam);

    /// <summary>
    /// Only nKey is passed, by reference.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISECommandEvents_KeyPressEventHandler(
        ref short nKey);

    /// <summary>
    /// Same ref/by-value split as the KeyDown delegate.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISECommandEvents_KeyUpEventHandler(
        ref short nKey,
        short lParam);

    /// <summary>
    /// Parameterless and void, like the source Terminate.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISECommandEvents_TerminateEventHandler();

    /// <summary>
    ///ISECommandWindowEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("8460FFD7-2A24-11D1-BA2E-080036230602")]
    public interface ISECommandWindowEvents
    {
        /// <summary>
        /// The only source method in this document with a non-void result: the int the sink returns
        /// goes back to the caller. wParam and msg are uint, so values above int.MaxValue arrive
        /// unchanged rather than negative.
        /// </summary>
        [DispId(1)]
        int WindowProc(object hWnd, object lParam, uint wParam, uint msg, int WindowMsg);
    }

    /// <summary>
    ///ISECommandWindowEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISECommandWindowEvents), typeof(ISECommandWindowEvents_EventProvider))]
    public interface ISECommandWindowEvents_Event
    {
        /// <summary>
        /// DispId 1 matches WindowProc, whose handler must return an int.
        /// </summary>
        [DispId(1)]
        void add_WindowProc(ISECommandWindowEvents_WindowProcEventHandler handler);

        [DispId(1)]
        void remove_WindowProc(ISECommandWindowEvents_WindowProcEventHandler handler);
    }

    /// <summary>
    /// Returns int like the source method. If several handlers are combined into one delegate,
    /// invoking it yields only the last handler's result.
    /// </summary>
    [CLSCompliant(false)]
    public delegate int ISECommandWindowEvents_WindowProcEventHandler(
        object hWnd,
        object lParam,
        uint wParam,
        uint msg,
        int WindowMsg);

    /// <summary>
    ///ISEDividePartEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("03A58A85-9CFB-11D3-A3F0-0004AC969A5D")]
    public interface ISEDividePartEvents
    {
        /// <summary>
        /// Takes the typed Document interface instead of object, marshalled as an interface
        /// pointer. [In] means the sink receives the reference but cannot replace the caller's.
        /// </summary>
        [DispId(1)]
        void AfterDividePartDocumentCreated([MarshalAs(UnmanagedType.Interface), In] Document DividePartDoc);

        /// <summary>
        /// The new path comes before the old one, and both are input-only BSTRs.
        /// </summary>
        [DispId(2)]
        void AfterDividePartDocumentRenamed([MarshalAs(UnmanagedType.Interface), In] Document DividePartDoc, [MarshalAs(UnmanagedType.BStr), In] string NewPath, [MarshalAs(UnmanagedType.BStr), In] string OldPath);

        /// <summary>
        /// Passes the document and a single path, both input only.
        /// </summary>
        [DispId(3)]
        void BeforeDividePartDocumentDeleted([MarshalAs(UnmanagedType.Interface), In] Document DividePartDoc, [MarshalAs(UnmanagedType.BStr), In] string Path);
    }

    /// <summary>
    ///ISEDividePartEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEDividePartEvents), typeof(ISEDividePartEvents_EventProvider))]
    public interface ISEDividePartEvents_Event
    {
        /// <summary>
        /// DispIds 1 to 3 here match the three source methods, Created, Renamed and Deleted.
        /// </summary>
        [DispId(1)]
        void add_AfterDividePartDocumentCreated(ISEDividePartEvents_AfterDividePartDocumentCreatedEventHandler handler);

        [DispId(1)]
        void remove_AfterDividePartDocumentCreated(ISEDividePartEvents_AfterDividePartDocumentCreatedEventHandler handler);

        /// <summary>
        /// The handler type for this pair must accept the document plus the two path strings, new
        /// path first.
        /// </summary>
        [DispId(2)]
        void add_AfterDividePartDocumentRenamed(ISEDividePartEvents_AfterDividePartDocumentRenamedEventHandler handler);

        [DispId(2)]
        void remove_AfterDividePartDocumentRenamed(ISEDividePartEvents_AfterDividePartDocumentRenamedEventHandler handler);

        /// <summary>
        /// The handler type for this pair must accept the document and one path string.
        /// </summary>
        [DispId(3)]
        void add_BeforeDividePartDocumentDeleted(ISEDividePartEvents_BeforeDividePartDocumentDeletedEventHandler handler);

        [DispId(3)]
        void remove_BeforeDividePartDocumentDeleted(ISEDividePartEvents_BeforeDividePartDocumentDeletedEventHandler handler);
    }

    /// <summary>
    ///ISEDocumentEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("0EA0D1F1-A199-11D1-AECC-08003616CE02")]
    public interface ISEDocumentEvents
    {
        /// <summary>
        /// Shares method names and DispIds with DISEDocumentEvents; only the Guid distinguishes the
        /// two interfaces.
        /// </summary>
        [DispId(1)]
        void BeforeClose();

        [DispId(2)]
        void BeforeSave();

        [DispId(3)]
        void AfterSave();

        /// <summary>
        /// The selection arrives as object, to be cast by the sink.
        /// </summary>
        [DispId(4)]
        void SelectSetChanged(object Selected);
    }

    /// <summary>
    ///ISEDocumentEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEDocumentEvents), typeof(ISEDocumentEvents_EventProvider))]
    public interface ISEDocumentEvents_Event
    {
        /// <summary>
        /// Pairs use DispIds 1 to 4, as on ISEDocumentEvents.
        /// </summary>
        [DispId(1)]
        void add_BeforeClose(ISEDocumentEvents_BeforeCloseEventHandler handler);

        [DispId(1)]
        void remove_BeforeClose(ISEDocumentEvents_BeforeCloseEventHandler handler);

        [DispId(2)]
        void add_BeforeSave(ISEDocumentEvents_BeforeSaveEventHandler handler);

        [DispId(2)]
        void remove_BeforeSave(ISEDocumentEvents_BeforeSaveEventHandler handler);

        [DispId(3)]
        void add_AfterSave(ISEDocumentEvents_AfterSaveEventHandler handler);

        [DispId(3)]
        void remove_AfterSave(ISEDocumentEvents_AfterSaveEventHandler handler);

        /// <summary>
        /// SelectSetChanged is the only event here whose handler takes an argument.
        /// </summary>
        [DispId(4)]
        void add_SelectSetChanged(ISEDocumentEvents_SelectSetChangedEventHandler handler);

        [DispId(4)]
        void remove_SelectSetChanged(ISEDocumentEvents_SelectSetChangedEventHandler handler);
    }

    /// <summary>
    /// No parameters, matching BeforeClose.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEDocumentEvents_BeforeCloseEventHandler();

    [CLSCompliant(false)]
    public delegate void ISEDocumentEvents_BeforeSaveEventHandler();

    /// <summary>
    /// No parameters, matching AfterSave.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEDocumentEvents_AfterSaveEventHandler();

    /// <summary>
    /// One object argument, passed straight through from the source method.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEDocumentEvents_SelectSetChangedEventHandler(
        object Selected);

    /// <summary>
    ///ISEDrawingViewEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("2D93AEEE-3B14-11D4-A4D3-0004AC9695CB")]
    public interface ISEDrawingViewEvents
    {
        /// <summary>
        /// A single callback that passes one object by value.
        /// </summary>
        [DispId(1)]
        void AfterUpdate(object Model);
    }

    /// <summary>
    ///ISEDrawingViewEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEDrawingViewEvents), typeof(ISEDrawingViewEvents_EventProvider))]
    public interface ISEDrawingViewEvents_Event
    {
        /// <summary>
        /// DispId 1 matches AfterUpdate on ISEDrawingViewEvents.
        /// </summary>
        [DispId(1)]
        void add_AfterUpdate(ISEDrawingViewEvents_AfterUpdateEventHandler handler);

        [DispId(1)]
        void remove_AfterUpdate(ISEDrawingViewEvents_AfterUpdateEventHandler handler);
    }

    /// <summary>
    /// Has the same shape as ISEPartsListEvents_AfterUpdateEventHandler but is a separate delegate
    /// type.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEDrawingViewEvents_AfterUpdateEventHandler(
        object Model);

    /// <summary>
    ///ISEECEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("A4DB51BE-1187-4C34-A93B-D9C376F6A5BE")]
    public interface ISEECEvents
    {
        /// <summary>
        /// a is passed by reference, so the value the sink assigns is what the caller reads after
        /// the call.
        /// </summary>
        [DispId(1)]
        void SEEC_IsPreCPDEventSupported(ref bool a);

        /// <summary>
        /// a is an object and b an eCPDMode, both by value; the sink returns nothing.
        /// </summary>
        [DispId(2)]
        void SEEC_BeforeCPDDisplay(object a, eCPDMode b);
    }

    /// <summary>
    ///ISEECEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEECEvents), typeof(ISEECEvents_EventProvider))]
    public interface ISEECEvents_Event
    {
        /// <summary>
        /// Pairs follow DispIds 1 and 2 of ISEECEvents.
        /// </summary>
        [DispId(1)]
        void add_SEEC_IsPreCPDEventSupported(ISEECEvents_SEEC_IsPreCPDEventSupportedEventHandler handler);

        [DispId(1)]
        void remove_SEEC_IsPreCPDEventSupported(ISEECEvents_SEEC_IsPreCPDEventSupportedEventHandler handler);

        [DispId(2)]
        void add_SEEC_BeforeCPDDisplay(ISEECEvents_SEEC_BeforeCPDDisplayEventHandler handler);

        [DispId(2)]
        void remove_SEEC_BeforeCPDDisplay(ISEECEvents_SEEC_BeforeCPDDisplayEventHandler handler);
    }

    /// <summary>
    /// a is out where the source passes it by ref, so a handler must always assign it before
    /// returning.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEECEvents_SEEC_IsPreCPDEventSupportedEventHandler(
        out bool a);

    /// <summary>
    /// Both parameters are by value, matching SEEC_BeforeCPDDisplay.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEECEvents_SEEC_BeforeCPDDisplayEventHandler(
        object a,
        eCPDMode b);

    /// <summary>
    ///ISEFamilyOfPartsEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("A054F88B-9C75-11D3-A3F0-0004AC969A5D")]
    public interface ISEFamilyOfPartsEvents
    {
        /// <summary>
        /// The new member document arrives as a late-bound object.
        /// </summary>
        [DispId(1)]
        void AfterMemberDocumentCreated(object documentDispatch);

        /// <summary>
        /// Only the previous name is passed as a parameter; the document itself is the first
        /// argument.
        /// </summary>
        [DispId(2)]
        void AfterMemberDocumentRenamed(object documentDispatch, string bstrOldName);

        /// <summary>
        /// Passes the document before its deletion, as an object.
        /// </summary>
        [DispId(3)]
        void BeforeMemberDocumentDeleted(object documentDispatch);
    }

    /// <summary>
    ///ISEFamilyOfPartsEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEFamilyOfPartsEvents), typeof(ISEFamilyOfPartsEvents_EventProvider))]
    public interface ISEFamilyOfPartsEvents_Event
    {
        /// <summary>
        /// Pairs reuse DispIds 1 to 3 of ISEFamilyOfPartsEvents.
        /// </summary>
        [DispId(1)]
        void add_AfterMemberDocumentCreated(ISEFamilyOfPartsEvents_AfterMemberDocumentCreatedEventHandler handler);

        [DispId(1)]
        void remove_AfterMemberDocumentCreated(ISEFamilyOfPartsEvents_AfterMemberDocumentCreatedEventHandler handler);

        [DispId(2)]
        void add_AfterMemberDocumentRenamed(ISEFamilyOfPartsEvents_AfterMemberDocumentRenamedEventHandler handler);

        [DispId(2)]
        void remove_AfterMemberDocumentRenamed(ISEFamilyOfPartsEvents_AfterMemberDocumentRenamedEventHandler handler);

        [DispId(3)]
        void add_BeforeMemberDocumentDeleted(ISEFamilyOfPartsEvents_BeforeMemberDocumentDeletedEventHandler handler);

        [DispId(3)]
        void remove_BeforeMemberDocumentDeleted(ISEFamilyOfPartsEvents_BeforeMemberDocumentDeletedEventHandler handler);
    }

    /// <summary>
    /// One object argument, the same as the source method.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFamilyOfPartsEvents_AfterMemberDocumentCreatedEventHandler(
        object documentDispatch);

    /// <summary>
    /// The document plus the old name, in source order.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFamilyOfPartsEvents_AfterMemberDocumentRenamedEventHandler(
        object documentDispatch,
        string bstrOldName);

    [CLSCompliant(false)]
    public delegate void ISEFamilyOfPartsEvents_BeforeMemberDocumentDeletedEventHandler(
        object documentDispatch);

    /// <summary>
    ///ISEFamilyOfPartsExEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("DD8A8F60-B2AF-4BFD-A106-99D3717A7650")]
    public interface ISEFamilyOfPartsExEvents
    {
        /// <summary>
        /// Differs from ISEFamilyOfPartsEvents only by the extra pairsAreStored bool on this
        /// method. The other two methods and all three DispIds are the same, under a different
        /// Guid.
        /// </summary>
        [DispId(1)]
        void AfterMemberDocumentCreated(object documentDispatch, bool pairsAreStored);

        [DispId(2)]
        void AfterMemberDocumentRenamed(object documentDispatch, string bstrOldName);

        [DispId(3)]
        void BeforeMemberDocumentDeleted(object documentDispatch);
    }

    /// <summary>
    ///ISEFamilyOfPartsExEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEFamilyOfPartsExEvents), typeof(ISEFamilyOfPartsExEvents_EventProvider))]
    public interface ISEFamilyOfPartsExEvents_Event
    {
        /// <summary>
        /// Handlers for this pair must accept the added bool.
        /// </summary>
        [DispId(1)]
        void add_AfterMemberDocumentCreated(ISEFamilyOfPartsExEvents_AfterMemberDocumentCreatedEventHandler handler);

        [DispId(1)]
        void remove_AfterMemberDocumentCreated(ISEFamilyOfPartsExEvents_AfterMemberDocumentCreatedEventHandler handler);

        [DispId(2)]
        void add_AfterMemberDocumentRenamed(ISEFamilyOfPartsExEvents_AfterMemberDocumentRenamedEventHandler handler);

        [DispId(2)]
        void remove_AfterMemberDocumentRenamed(ISEFamilyOfPartsExEvents_AfterMemberDocumentRenamedEventHandler handler);

        [DispId(3)]
        void add_BeforeMemberDocumentDeleted(ISEFamilyOfPartsExEvents_BeforeMemberDocumentDeletedEventHandler handler);

        [DispId(3)]
        void remove_BeforeMemberDocumentDeleted(ISEFamilyOfPartsExEvents_BeforeMemberDocumentDeletedEventHandler handler);
    }

    /// <summary>
    /// pairsAreStored is a by-value bool, so a handler only reads it.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFamilyOfPartsExEvents_AfterMemberDocumentCreatedEventHandler(
        object documentDispatch,
        bool pairsAreStored);

    /// <summary>
    /// Same shape as the rename delegate of ISEFamilyOfPartsEvents, but a distinct type.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFamilyOfPartsExEvents_AfterMemberDocumentRenamedEventHandler(
        object documentDispatch,
        string bstrOldName);

    [CLSCompliant(false)]
    public delegate void ISEFamilyOfPartsExEvents_BeforeMemberDocumentDeletedEventHandler(
        object documentDispatch);

    /// <summary>
    ///ISEFeatureLibraryEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("EBF71669-ACF0-11D3-A3F3-0004AC969A5D")]
    public interface ISEFeatureLibraryEvents
    {
        /// <summary>
        /// The three feature library callbacks each pass the document as object.
        /// </summary>
        [DispId(1)]
        void AfterFeatureLibraryDocumentCreated(object documentDispatch);

        /// <summary>
        /// The document and its previous name, both by value.
        /// </summary>
        [DispId(2)]
        void AfterFeatureLibraryDocumentRenamed(object documentDispatch, string bstrOldName);

        /// <summary>
        /// This third callback is an After event, while the matching family-of-parts callbacks are
        /// Before events.
        /// </summary>
        [DispId(3)]
        void AfterFeatureLibraryDocumentDeleted(object documentDispatch);
    }

    /// <summary>
    ///ISEFeatureLibraryEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEFeatureLibraryEvents), typeof(ISEFeatureLibraryEvents_EventProvider))]
    public interface ISEFeatureLibraryEvents_Event
    {
        /// <summary>
        /// DispIds 1 to 3 match the three source methods.
        /// </summary>
        [DispId(1)]
        void add_AfterFeatureLibraryDocumentCreated(ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentCreatedEventHandler handler);

        [DispId(1)]
        void remove_AfterFeatureLibraryDocumentCreated(ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentCreatedEventHandler handler);

        [DispId(2)]
        void add_AfterFeatureLibraryDocumentRenamed(ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentRenamedEventHandler handler);

        [DispId(2)]
        void remove_AfterFeatureLibraryDocumentRenamed(ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentRenamedEventHandler handler);

        [DispId(3)]
        void add_AfterFeatureLibraryDocumentDeleted(ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentDeletedEventHandler handler);

        [DispId(3)]
        void remove_AfterFeatureLibraryDocumentDeleted(ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentDeletedEventHandler handler);
    }

    /// <summary>
    /// One object argument, as in the source method.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentCreatedEventHandler(
        object documentDispatch);

    /// <summary>
    /// The document plus the old name string, both input only.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentRenamedEventHandler(
        object documentDispatch,
        string bstrOldName);

    /// <summary>
    /// One object argument for the deleted document.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentDeletedEventHandler(
        object documentDispatch);

    /// <summary>
    ///ISEIGLDisplayEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    public interface ISEIGLDisplayEvents
    {
        /// <summary>
        /// This display interface has no Guid attribute and no ComEventInterface companion in this
        /// document; its four delegates are declared below.
        /// </summary>
        [DispId(1)]
        void BeginDisplay();

        [DispId(2)]
        void EndDisplay();

        /// <summary>
        /// BeginIGLMainDisplay and EndIGLMainDisplay each pass a context object by value.
        /// </summary>
        [DispId(3)]
        void BeginIGLMainDisplay(object context);

        [DispId(4)]
        void EndIGLMainDisplay(object context);
    }

    /// <summary>
    /// Parameterless delegate for BeginDisplay.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEIGLDisplayEvents_BeginDisplayEventHandler();

    [CLSCompliant(false)]
    public delegate void ISEIGLDisplayEvents_EndDisplayEventHandler();

    /// <summary>
    /// Takes the same context object as the source method.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEIGLDisplayEvents_BeginIGLMainDisplayEventHandler(
        object context);

    [CLSCompliant(false)]
    public delegate void ISEIGLDisplayEvents_EndIGLMainDisplayEventHandler(
        object context);

    /// <summary>
    ///ISEModelRecomputeEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("6A89DFD1-9E7D-11D1-AECC-08003616CE02")]
    public interface ISEModelRecomputeEvents
    {
        /// <summary>
        /// BeforeRecompute is DispId 1, but AfterRecompute is DispId 5, after the three feature
        /// callbacks.
        /// </summary>
        [DispId(1)]
        void BeforeRecompute(object Document);

        /// <summary>
        /// The added, deleted and modified callbacks all pass the model and the feature as two
        /// objects.
        /// </summary>
        [DispId(2)]
        void AfterFeatureIsAdded(object Model, object Feature);

        [DispId(3)]
        void BeforeFeatureIsDeleted(object Model, object Feature);

        [DispId(4)]
        void AfterFeatureIsModified(object Model, object Feature);

        [DispId(5)]
        void AfterRecompute(object Document);

        /// <summary>
        /// Passes only the model, as object, with DispId 6.
        /// </summary>
        [DispId(6)]
        void BeforeModelIsDeleted(object Model);
    }

    /// <summary>
    ///ISEModelRecomputeEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEModelRecomputeEvents), typeof(ISEModelRecomputeEvents_EventProvider))]
    public interface ISEModelRecomputeEvents_Event
    {
        /// <summary>
        /// Each pair carries its source method's DispId, so AfterRecompute is 5 even though it
        /// follows the feature events.
        /// </summary>
        [DispId(1)]
        void add_BeforeRecompute(ISEModelRecomputeEvents_BeforeRecomputeEventHandler handler);

        [DispId(1)]
        void remove_BeforeRecompute(ISEModelRecomputeEvents_BeforeRecomputeEventHandler handler);

        [DispId(2)]
        void add_AfterFeatureIsAdded(ISEModelRecomputeEvents_AfterFeatureIsAddedEventHandler handler);

        [DispId(2)]
        void remove_AfterFeatureIsAdded(ISEModelRecomputeEvents_AfterFeatureIsAddedEventHandler handler);

        [DispId(3)]
        void add_BeforeFeatureIsDeleted(ISEModelRecomputeEvents_BeforeFeatureIsDeletedEventHandler handler);

        [DispId(3)]
        void remove_BeforeFeatureIsDeleted(ISEModelRecomputeEvents_BeforeFeatureIsDeletedEventHandler handler);

        [DispId(4)]
        void add_AfterFeatureIsModified(ISEModelRecomputeEvents_AfterFeatureIsModifiedEventHandler handler);

        [DispId(4)]
        void remove_AfterFeatureIsModified(ISEModelRecomputeEvents_AfterFeatureIsModifiedEventHandler handler);

        /// <summary>
        /// DispId 5 matches AfterRecompute on ISEModelRecomputeEvents.
        /// </summary>
        [DispId(5)]
        void add_AfterRecompute(ISEModelRecomputeEvents_AfterRecomputeEventHandler handler);

        [DispId(5)]
        void remove_AfterRecompute(ISEModelRecomputeEvents_AfterRecomputeEventHandler handler);

        [DispId(6)]
        void add_BeforeModelIsDeleted(ISEModelRecomputeEvents_BeforeModelIsDeletedEventHandler handler);

        [DispId(6)]
        void remove_BeforeModelIsDeleted(ISEModelRecomputeEvents_BeforeModelIsDeletedEventHandler handler);
    }

    /// <summary>
    /// One object, the document being recomputed.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEModelRecomputeEvents_BeforeRecomputeEventHandler(
        object Document);

    /// <summary>
    /// The model and the feature, in the same order as the source method.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEModelRecomputeEvents_AfterFeatureIsAddedEventHandler(
        object Model,
        object Feature);

    [CLSCompliant(false)]
    public delegate void ISEModelRecomputeEvents_BeforeFeatureIsDeletedEventHandler(
        object Model,
        object Feature);

    [CLSCompliant(false)]
    public delegate void ISEModelRecomputeEvents_AfterFeatureIsModifiedEventHandler(
        object Model,
        object Feature);

    /// <summary>
    /// One object, the same as the source AfterRecompute.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEModelRecomputeEvents_AfterRecomputeEventHandler(
        object Document);

    /// <summary>
    /// Only the model is passed.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEModelRecomputeEvents_BeforeModelIsDeletedEventHandler(
        object Model);

    /// <summary>
    ///ISENewFileUIEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("768A88A7-C417-453A-A70C-FA292379C148")]
    public interface ISENewFileUIEvents
    {
        /// <summary>
        /// DocType is by value, while Template and StreamName are by reference, so the sink can
        /// supply both strings for the caller to use.
        /// </summary>
        [DispId(1)]
        void OnNewFileUI(DocumentTypeConstants DocType, ref string Template, ref string StreamName);
    }

    /// <summary>
    ///ISENewFileUIEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISENewFileUIEvents), typeof(ISENewFileUIEvents_EventProvider))]
    public interface ISENewFileUIEvents_Event
    {
        /// <summary>
        /// DispId 1 matches OnNewFileUI.
        /// </summary>
        [DispId(1)]
        void add_OnNewFileUI(ISENewFileUIEvents_OnNewFileUIEventHandler handler);

        [DispId(1)]
        void remove_OnNewFileUI(ISENewFileUIEvents_OnNewFileUIEventHandler handler);
    }

    /// <summary>
    /// Both strings are out here while the source passes them by ref. A handler must assign
    /// Template and StreamName before returning and cannot read the caller's values.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISENewFileUIEvents_OnNewFileUIEventHandler(
        DocumentTypeConstants DocType,
        out string Template,
        out string StreamName);

    /// <summary>
    ///ISEPartsListEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("21EE3696-5BCC-4815-8A40-209EF7D3EEE4")]
    public interface ISEPartsListEvents
    {
        /// <summary>
        /// A single callback that passes one object by value.
        /// </summary>
        [DispId(1)]
        void AfterUpdate(object target);
    }

    /// <summary>
    ///ISEPartsListEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEPartsListEvents), typeof(ISEPartsListEvents_EventProvider))]
    public interface ISEPartsListEvents_Event
    {
        /// <summary>
        /// DispId 1 matches AfterUpdate on ISEPartsListEvents.
        /// </summary>
        [DispId(1)]
        void add_AfterUpdate(ISEPartsListEvents_AfterUpdateEventHandler handler);

        [DispId(1)]
        void remove_AfterUpdate(ISEPartsListEvents_AfterUpdateEventHandler handler);
    }

    /// <summary>
    /// One object argument; a handler returns nothing.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEPartsListEvents_AfterUpdateEventHandler(
        object target);

    /// <summary>
    ///ISEShortCutMenuEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("906F7A2E-AC43-409D-9933-C9A88B930C99")]
    public interface ISEShortCutMenuEvents
    {
        /// <summary>
        /// bstrName, Context and pDocument are inputs. PosList and IDList are arrays passed by
        /// reference, which the sink can replace to send data back.
        /// </summary>
        [DispId(1)]
        void BuildMenu(string bstrName, ShortCutMenuContextConstants Context, object pDocument, ref Array PosList, ref Array IDList);
    }

    /// <summary>
    ///ISEShortCutMenuEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEShortCutMenuEvents), typeof(ISEShortCutMenuEvents_EventProvider))]
    public interface ISEShortCutMenuEvents_Event
    {
        /// <summary>
        /// DispId 1 matches BuildMenu.
        /// </summary>
        [DispId(1)]
        void add_BuildMenu(ISEShortCutMenuEvents_BuildMenuEventHandler handler);

        [DispId(1)]
        void remove_BuildMenu(ISEShortCutMenuEvents_BuildMenuEventHandler handler);
    }

    /// <summary>
    /// PosList and IDList are out in this delegate, so a handler must assign both on every path.
    /// null satisfies the compiler, and the caller's arrays are not readable.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEShortCutMenuEvents_BuildMenuEventHandler(
        string bstrName,
        ShortCutMenuContextConstants Context,
        object pDocument,
        out Array PosList,
        out Array IDList);

    /// <summary>
    ///ISEViewEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("5BDAAD31-966B-11D1-AECB-08003616CE02")]
    public interface ISEViewEvents
    {
        /// <summary>
        /// Same methods and DispIds as DISEViewEvents, but a different Guid.
        /// </summary>
        [DispId(1)]
        void Changed();

        [DispId(2)]
        void Destroyed();

        [DispId(3)]
        void StyleChanged();
    }

    /// <summary>
    ///ISEViewEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEViewEvents), typeof(ISEViewEvents_EventProvider))]
    public interface ISEViewEvents_Event
    {
        /// <summary>
        /// DispIds 1 to 3 follow Changed, Destroyed and StyleChanged.
        /// </summary>
        [DispId(1)]
        void add_Changed(ISEViewEvents_ChangedEventHandler handler);

        [DispId(1)]
        void remove_Changed(ISEViewEvents_ChangedEventHandler handler);

        [DispId(2)]
        void add_Destroyed(ISEViewEvents_DestroyedEventHandler handler);

        [DispId(2)]
        void remove_Destroyed(ISEViewEvents_DestroyedEventHandler handler);

        [DispId(3)]
        void add_StyleChanged(ISEViewEvents_StyleChangedEventHandler handler);

        [DispId(3)]
        void remove_StyleChanged(ISEViewEvents_StyleChangedEventHandler handler);
    }

    /// <summary>
    /// Changed, Destroyed and StyleChanged all use parameterless void delegates.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEViewEvents_ChangedEventHandler();

    [CLSCompliant(false)]
    public delegate void ISEViewEvents_DestroyedEventHandler();

    [CLSCompliant(false)]
    public delegate void ISEViewEvents_StyleChangedEventHandler();

    /// <summary>
    ///ISEhDCDisplayEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [Guid("791849E1-A4AA-11D1-AECC-08003616CE02")]
    public interface ISEhDCDisplayEvents
    {
        /// <summary>
        /// BeginDisplay and EndDisplay take no arguments; the main-display pair below carries the
        /// data.
        /// </summary>
        [DispId(1)]
        void BeginDisplay();

        [DispId(2)]
        void EndDisplay();

        /// <summary>
        /// hDC is a by-value int, while actScaleFactor and status are by reference. The sink can
        /// read both and change them for the caller.
        /// </summary>
        [DispId(3)]
        void BeginhDCMainDisplay(int hDC, ref double actScaleFactor, ref int status);

        /// <summary>
        /// Same shape as BeginhDCMainDisplay under DispId 4, so the sink sees and can change the
        /// same two values.
        /// </summary>
        [DispId(4)]
        void EndhDCMainDisplay(int hDC, ref double actScaleFactor, ref int status);
    }

    /// <summary>
    ///ISEhDCDisplayEvents
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [CLSCompliant(false)]
    [ComEventInterface(typeof(ISEhDCDisplayEvents), typeof(ISEhDCDisplayEvents_EventProvider))]
    public interface ISEhDCDisplayEvents_Event
    {
        /// <summary>
        /// The four pairs follow DispIds 1 to 4 of ISEhDCDisplayEvents.
        /// </summary>
        [DispId(1)]
        void add_BeginDisplay(ISEhDCDisplayEvents_BeginDisplayEventHandler handler);

        [DispId(1)]
        void remove_BeginDisplay(ISEhDCDisplayEvents_BeginDisplayEventHandler handler);

        [DispId(2)]
        void add_EndDisplay(ISEhDCDisplayEvents_EndDisplayEventHandler handler);

        [DispId(2)]
        void remove_EndDisplay(ISEhDCDisplayEvents_EndDisplayEventHandler handler);

        /// <summary>
        /// The handler type for this pair keeps both ref parameters of the source method.
        /// </summary>
        [DispId(3)]
        void add_BeginhDCMainDisplay(ISEhDCDisplayEvents_BeginhDCMainDisplayEventHandler handler);

        [DispId(3)]
        void remove_BeginhDCMainDisplay(ISEhDCDisplayEvents_BeginhDCMainDisplayEventHandler handler);

        [DispId(4)]
        void add_EndhDCMainDisplay(ISEhDCDisplayEvents_EndhDCMainDisplayEventHandler handler);

        [DispId(4)]
        void remove_EndhDCMainDisplay(ISEhDCDisplayEvents_EndhDCMainDisplayEventHandler handler);
    }

    /// <summary>
    /// Parameterless and void, like BeginDisplay.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEhDCDisplayEvents_BeginDisplayEventHandler();

    [CLSCompliant(false)]
    public delegate void ISEhDCDisplayEvents_EndDisplayEventHandler();

    /// <summary>
    /// Unlike several delegates here, both by-reference parameters stay ref, so a handler can read
    /// the incoming scale factor and status before changing them.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEhDCDisplayEvents_BeginhDCMainDisplayEventHandler(
        int hDC,
        ref double actScaleFactor,
        ref int status);

    /// <summary>
    /// Same ref shape as the Begin delegate; values a handler assigns flow back to the caller.
    /// </summary>
    [CLSCompliant(false)]
    public delegate void ISEhDCDisplayEvents_EndhDCMainDisplayEventHandler(
        int hDC,
        ref double actScaleFactor,
        ref int status);
}
