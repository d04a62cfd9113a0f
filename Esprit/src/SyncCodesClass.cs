/*
 * Wraps a creatable COM collection of sync codes. Each method is an extern call that the runtime
 * forwards to the COM object identified by the Guid attribute, so no managed logic runs here. Add
 * creates a named entry, Remove deletes one, and foreach walks the collection.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;

    [Guid("335C3411-C144-4022-9623-244B6FCB70A6")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class SyncCodesClass : ISyncCodes, SyncCodes, IEnumerable
    {
        /// <summary>
        /// The name is passed as a BSTR, and the new entry comes back as a SyncCode interface
        /// pointer that refers to the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SyncCode Add([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// Index travels as a VARIANT, so the COM side decides whether a number or some other key
        /// is accepted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// Dispatch id -4 is the standard new-enum slot. The custom marshaler turns the returned
        /// IEnumVARIANT into an IEnumerator for foreach, and the restricted flag marks the method
        /// as restricted in the type library.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        public virtual extern IEnumerator GetEnumerator();
    }
}
