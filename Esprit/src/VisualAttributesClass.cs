/*
 * Wraps a COM list of VisualAttribute objects. It supports appending, inserting at an index,
 * removing one entry or all of them, searching, and walking the list with foreach. Every call is
 * forwarded to the native object, so how ordering, duplicates and out-of-range indexes behave is
 * up to the COM side.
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
    [Guid("DDBA8E07-DFA5-4C01-904E-A7A7FA9C0EBA")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class VisualAttributesClass : IVisualAttributes, VisualAttributes, IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] VisualAttribute pVal);
        /// <summary>
        /// The argument is passed as a VARIANT, so callers can pass a number or an object
        /// reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object IndexOrObject);
        /// <summary>
        /// This is the restricted new-enum slot, dispatch id -4. The marshaler turns IEnumVARIANT
        /// into an IEnumerator for foreach.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// TheObject is passed as an IDispatch pointer of any type, not as a VisualAttribute, and
        /// the match comes back as a VisualAttribute interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VisualAttribute Find([In, MarshalAs(UnmanagedType.IDispatch)] object TheObject);
        /// <summary>
        /// Returns an int position. Insert takes an index of the same type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern int IndexOf([In, MarshalAs(UnmanagedType.Interface)] VisualAttribute VisualAttribute);
        /// <summary>
        /// Takes the same VisualAttribute argument as IndexOf but returns only a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern bool Contains([In, MarshalAs(UnmanagedType.Interface)] VisualAttribute VisualAttribute);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void RemoveAll();
        /// <summary>
        /// Index comes first and is a plain int. pVal is the attribute to place at that index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void Insert([In] int Index, [In, MarshalAs(UnmanagedType.Interface)] VisualAttribute pVal);
    }
}
