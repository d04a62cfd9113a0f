/*
 * Wraps a COM collection of arcs. Add creates an arc in the COM object and returns it, Remove
 * drops one by a VARIANT index, and GetEnumerator lets foreach walk the members.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the COM class id that construction activates.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("5BC1F3F1-144D-426C-94FB-428DC47DEADC"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class ArcsClass : IArcs, Arcs, IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM new-enum member. The custom marshaler turns the returned
        /// IEnumVARIANT into a managed IEnumerator, which is what foreach needs.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// CenterPoint crosses as an interface pointer, and the radius and both angles cross as
        /// doubles.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        public virtual extern Arc Add([In, MarshalAs(UnmanagedType.Interface)] Point CenterPoint, [In] double Radius, [In] double StartAngle, [In] double EndAngle);
    }
}
