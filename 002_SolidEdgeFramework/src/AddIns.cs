/*
 * Declares a managed view of a COM collection of add-in objects, reached only through IDispatch
 * late binding with fixed dispatch IDs. Callers can read its Count, fetch single AddIn entries
 * through the default Item member, or iterate it with foreach through the marshaled enumerator;
 * the runtime supplies every method body.
 */
namespace SolidEdgeFramework
{
#   pragma warning disable 108
#   pragma warning disable 114
#   pragma warning disable 1591

    /// <summary>
    /// InterfaceIsIDispatch routes each call through IDispatch::Invoke by DispId, so the DispId
    /// values below must match the COM object's. DefaultMember Item lets languages use
    /// indexer-style access.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute(), System.Runtime.InteropServices.GuidAttribute("A50D497A-288A-11D2-B586-080036E8B802"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Reflection.DefaultMemberAttribute("Item"), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface AddIns : System.Collections.IEnumerable
    {

        /// <summary>
        /// The return is marshaled as a raw IDispatch pointer and typed only as object, so callers
        /// must cast or late-bind it themselves.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        object Application
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(2)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
        }



        /// <summary>
        /// Read through DispId 3 on each access, so the value reflects the COM collection at call
        /// time.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        int Count
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(3)]
            get;
        }



        /// <summary>
        /// DispId -4 is the standard COM new-enumerator ID; the custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, which is what makes foreach work.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted | System.Runtime.InteropServices.TypeLibFuncFlags.FHidden), System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// The index travels as a VARIANT, so any type the COM side accepts can be passed; the
        /// result comes back as an AddIn interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        AddIn Item([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);



        /// <summary>
        /// Takes no arguments and returns nothing; any failure surfaces as a COM exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Update();
    }
}
