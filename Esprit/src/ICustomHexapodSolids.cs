/*
 * Declares the COM collection of custom hexapod solids, with a parameterless add, VARIANT-indexed
 * removal and enumeration. Add takes no arguments, so any setup of the new solid happens through
 * the returned interface afterwards. Members occupy vtable slots in declaration order.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.ComponentModel.Design;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("809F2F8E-6488-47E1-9ECC-79BCFD5CC108")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface ICustomHexapodSolids : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// No arguments are sent. The caller gets back the interface of the solid the native side
        /// created.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [return : MarshalAs(UnmanagedType.Interface)]
        CustomHexapodSolid Add();

        /// <summary>
        /// The index is boxed into a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Remove(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object Index);

        /// <summary>
        /// Dispatch id -4 marks the enumerator, and the custom marshaler exposes the native
        /// IEnumVARIANT as an IEnumerator so foreach works.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return : MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
