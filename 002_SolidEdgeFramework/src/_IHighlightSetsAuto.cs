/*
 * Declares a COM interface to a collection of highlight sets held by the host application, with
 * back-references to the application and parent object, a count, enumeration, lookup by an index
 * passed as a VARIANT, and creation of a new set. Because the interface is IUnknown-based, the
 * order in which members are declared fixes their vtable slots, so reordering them would call the
 * wrong native methods.
 */
namespace SolidEdgeFramework
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Reflection;

    /// <summary>
    /// _IHighlightSetsAuto Interface
    /// </summary>
    [Guid("C2C04AC6-C764-11D2-BEC4-080036B4D502")]
    [DefaultMember("Item")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _IHighlightSetsAuto
    {
        #region _IHighlightSetsAuto Properties

        /// <summary>
        /// Returns the application object
        /// </summary>
        [DispId(1)]
        Application Application
        {
            // The returned COM pointer is marshaled directly as the typed Application interface.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Returns the parent object
        /// </summary>
        [DispId(2)]
        object Parent
        {
            // The parent comes back as an IDispatch typed only as object, so callers must cast it
            // or use late binding.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }
        [DispId(3)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        #endregion

        #region _IHighlightSetsAuto Methods

        /// <summary>
        /// This member is hidden and restricted, yet the custom marshaler wraps the native
        /// IEnumVARIANT as a .NET IEnumerator, which lets foreach walk the collection.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        /// <param name="Index">
        /// [in]
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        HighlightSet Item([MarshalAs(UnmanagedType.Struct)] [In] object Index);

        /// <summary>
        /// Add takes no arguments and returns a HighlightSet interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        HighlightSet Add();

        #endregion
    }
}
