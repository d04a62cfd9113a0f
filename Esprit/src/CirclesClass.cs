/*
 * Wraps a COM collection of circles. Add creates a circle from a centre and radius and returns it,
 * Remove drops one by a VARIANT index, and GetEnumerator supports foreach.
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
    [ClassInterface(ClassInterfaceType.None), Guid("7EB453D6-C25E-4100-B002-BEFF539DDA0F"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class CirclesClass : ICircles, Circles, IEnumerable
    {
        /// <summary>
        /// CenterPoint crosses as an interface pointer and Radius as a double. The new Circle comes
        /// back as an interface.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Circle Add([In, MarshalAs(UnmanagedType.Interface)] Point CenterPoint, [In] double Radius);
        /// <summary>
        /// DispId -4 is the standard COM new-enum member. The marshaler converts IEnumVARIANT to
        /// IEnumerator for foreach.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Index crosses as a VARIANT, so it can be any value a VARIANT can carry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
    }
}
