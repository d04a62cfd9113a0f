/*
 * Declares the COM-side view of a circle collection so .NET code can add, remove and enumerate
 * circles held by the native application. The runtime lays out the vtable in declaration order, so
 * reordering members sends calls to the wrong slot. The Guid must match the native interface or
 * the cast to it fails.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.ComponentModel.Design;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("49F12FE2-532A-4EEA-8636-2D3650CE602A")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface ICircles : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// The centre travels as a COM interface pointer and the radius as a plain double. The
        /// native side hands back the interface of the circle it created.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Circle Add(
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        Point CenterPoint, 
                        [In()]
                        double Radius);

        /// <summary>
        /// The index is boxed into a VARIANT, so any value type or object can be passed. The native
        /// side decides how to interpret it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Remove(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object Index);

        /// <summary>
        /// Dispatch id -4 is the standard enumerator id. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, which lets foreach walk the collection. new hides
        /// IEnumerable.GetEnumerator so that this vtable slot is the one called.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return : MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
