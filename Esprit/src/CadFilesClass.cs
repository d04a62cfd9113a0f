/*
 * Wraps a COM collection of CAD files that also raises events through _ICadFilesEvents_Event.
 * Lookup, enumeration and removal all run in the COM object.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("447310F7-74C1-4336-9CFD-01878BA90400"), ComSourceInterfaces("Esprit._ICadFilesEvents\0\0"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public partial class CadFilesClass : ICadFiles, CadFiles, _ICadFilesEvents_Event, IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM new-enum member. The custom marshaler adapts IEnumVARIANT
        /// to IEnumerator so that foreach works.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// pObj crosses as an interface pointer. Which index comes back, and what happens when the
        /// file is absent, depends on the COM side.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int IndexOf([In, MarshalAs(UnmanagedType.Interface)] CadFile pObj);
        /// <summary>
        /// The result comes back as a VARIANT_BOOL.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Contains([In, MarshalAs(UnmanagedType.Interface)] CadFile pObj);
        /// <summary>
        /// Index crosses as a VARIANT, so it can be any value a VARIANT can carry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
    }
}
