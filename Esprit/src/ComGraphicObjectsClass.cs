/*
 * Wraps a COM collection of graphic objects. The members can be enumerated and removed, and both
 * calls run in the COM object.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the COM class id that construction activates. ClassInterfaceType.None means its
    /// members are reached only through its interfaces.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("4CC42AAD-FEB8-4D84-BA1D-5BB063AA4360"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ComGraphicObjectsClass : IComGraphicObjects, ComGraphicObjects, IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM new-enum member. The custom marshaler adapts the returned
        /// IEnumVARIANT so foreach can walk the members.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Index crosses as a VARIANT, so the caller can pass any value a VARIANT can carry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
    }
}
