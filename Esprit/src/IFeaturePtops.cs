/*
 * Declares the COM collection contract for point-to-point features, through which features are
 * created, removed and listed. Add makes a new FeaturePtop starting from a given Point and returns
 * it, Remove takes an index passed as a VARIANT, and the enumerator lets callers walk the
 * collection with foreach.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace Esprit
{
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute((short)(0x10C0))]
    [global::System.Runtime.InteropServices.GuidAttribute("CCEB832D-886E-4C24-BB98-6392326A6A92")]
    [global::System.Runtime.InteropServices.ComImport]
    public interface IFeaturePtops : System.Collections.IEnumerable
    {
        /// <summary>
        /// The starting point goes in as a COM interface, and the new feature comes back the same
        /// way, so callers can keep building on it through IFeaturePtop.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(UnmanagedType.Interface)]
        FeaturePtop Add([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(UnmanagedType.Interface)] Point StartingPoint);

        /// <summary>
        /// Index is marshaled as a VARIANT, so callers may pass any value that fits one, and the
        /// COM collection decides how to resolve it to an entry.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Remove([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// The custom marshaler wraps the COM enumerator as a .NET IEnumerator, and the new
        /// modifier hides IEnumerable.GetEnumerator so these attributes apply to it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute((short)(1))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
