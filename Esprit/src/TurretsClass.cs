/*
 * Wraps the COM turret collection. Add creates a turret without arguments and returns its Turret
 * interface, Remove takes a VARIANT index, and foreach walks the turrets through the standard
 * enumerator.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;

    [ClassInterface(ClassInterfaceType.None)]
    [Guid("5DADB725-4793-444E-8DAD-F6298561F121")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class TurretsClass : ITurrets, Turrets, IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Turret Add();
        /// <summary>
        /// This is the restricted new-enum slot, dispatch id -4. The marshaler adapts the returned
        /// IEnumVARIANT into an IEnumerator so the collection works with foreach.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
    }
}
