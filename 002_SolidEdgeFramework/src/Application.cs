namespace SolidEdgeFramework
{
#   pragma warning disable 108
#   pragma warning disable 114
#   pragma warning disable 1591

    /// <summary>
    /// The running application. Only the active document is read through it; the document comes
    /// back as a raw IDispatch object, so callers cast it to the kind of document they expect.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute(), System.Runtime.InteropServices.GuidAttribute("E42A625A-1183-4603-8680-94EA19394828"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface Application
    {
        /// <summary>
        /// The DispId on the property and the one on its getter must both be 1. The host matches
        /// the call by that number, not by the property name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        object ActiveDocument
        {
            // The IDispatch return arrives as a runtime wrapper. Casting it to an interface the
            // object does not implement throws InvalidCastException.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
        }
    }

    /// <summary>
    /// Declares no members, so a reference of this type works only as a typed handle for a COM
    /// object with this interface ID. Any member must be reached through late binding.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute(), System.Runtime.InteropServices.GuidAttribute("000A5FBA-210C-4CE3-A664-43C96BE24421"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface Document
    {
    }

    /// <summary>
    /// Like Document, this has no members and only gives a typed name to a dispatch object.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute(), System.Runtime.InteropServices.GuidAttribute("31254BE3-3881-4BBE-80AE-AF657B383FCD"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface HighlightSet
    {
    }

    /// <summary>
    /// Another member-less dispatch interface, usable only as a typed reference.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute(), System.Runtime.InteropServices.GuidAttribute("D589C816-E5BF-4309-B1A1-33A601C8D88C"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface CommandBarButton
    {
    }

    /// <summary>
    /// Member-less as well. Casting an object to it succeeds only if the object answers to this
    /// interface ID.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute(), System.Runtime.InteropServices.GuidAttribute("5E1F3457-EBC2-4C82-BBE5-46C4A64D0AEB"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface KeyBinding
    {
    }

    /// <summary>
    /// The layers of a sheet. Item takes its Index as a VARIANT, so it may carry either a number or
    /// a layer name.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute(), System.Runtime.InteropServices.GuidAttribute("9F8D8CC4-6EF4-42A2-9262-95D4BCD03909"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Reflection.DefaultMemberAttribute("Item"), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface Layers : System.Collections.IEnumerable
    {
        /// <summary>
        /// Count uses DispId 3, the same number Symbols uses for its own Count.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        int Count
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(3)]
            get;
        }

        /// <summary>
        /// DispId -4 is the standard new-enumerator ID. The custom marshaler turns the host's
        /// IEnumVARIANT into an IEnumerator, which is what makes foreach over Layers work. The
        /// restricted and hidden flags keep this member out of type browsers.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted | System.Runtime.InteropServices.TypeLibFuncFlags.FHidden), System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// DispId 0 is the default member, matching DefaultMemberAttribute("Item").
        /// UnmanagedType.Struct sends Index as a VARIANT, so a boxed int travels as VT_I4 and a
        /// string as VT_BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        Layer Item([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);

        /// <summary>
        /// Unlike Symbols.Item, this returns the new layer already typed as Layer, so no cast is
        /// needed.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        Layer Add([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
    }

    /// <summary>
    /// IsEmpty tells whether any item of the sheet is on this layer.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute(), System.Runtime.InteropServices.GuidAttribute("CDE0A09D-7A40-4212-9788-6D00F6216A07"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface Layer
    {
        /// <summary>
        /// Name carries DispId 0, which makes it the layer's default value when the object is read
        /// late-bound as a plain value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        string Name
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter shares DispId 0 with the getter and is sent to the host as a property
            // put. The string goes out as a BSTR.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            [param: System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// The getter is read-only. Each read asks the host again, so the result reflects the sheet
        /// at the time of the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        bool IsEmpty
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(5)]
            get;
        }

        /// <summary>
        /// Delete takes no arguments and acts on the layer this wrapper refers to.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Delete();
    }

    /// <summary>
    /// The symbols of a sheet. Item returns a late-bound object, whose Layer the caller sets by name.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute(), System.Runtime.InteropServices.GuidAttribute("828FB94B-84EF-41CB-A878-84F644AE5452"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Reflection.DefaultMemberAttribute("Item"), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface Symbols
    {
        /// <summary>
        /// Symbols does not derive from IEnumerable, so foreach does not work on it. Callers
        /// iterate with Count and Item instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        int Count
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(3)]
            get;
        }

        /// <summary>
        /// The index follows the same VARIANT rules as Layers.Item. The result is marshaled as
        /// IDispatch rather than as a typed interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object Item([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
    }

    /// <summary>
    /// Declares no named values, so any value of this type is just a cast integer.
    /// </summary>
    public enum ObjectType
    {
    }

    /// <summary>
    /// No named values are declared here either.
    /// </summary>
    public enum seAssemblyEventConstants
    {
    }

    /// <summary>
    /// Passed by reference in the save-as-image UI event, so a handler can change the quality value
    /// the host receives. With no named members, it travels as a plain integer.
    /// </summary>
    public enum SeImageQualityType
    {
    }

    /// <summary>
    /// Arrives as the Context argument of the shortcut-menu BuildMenu event. Values can only be
    /// compared as integers.
    /// </summary>
    public enum ShortCutMenuContextConstants
    {
    }

    /// <summary>
    /// Arrives as DocType in the new-file UI event, as an integer without named values.
    /// </summary>
    public enum DocumentTypeConstants
    {
    }

    /// <summary>
    /// Declares no named values.
    /// </summary>
    public enum eCPDMode
    {
    }
}

namespace SolidEdgeFileProperties
{
    /// <summary>
    /// Kept in its own namespace, so the undo/redo event and its delegate refer to it by its full
    /// name.
    /// </summary>
    public enum DocumentUpdateTypeConstants
    {
    }
}
