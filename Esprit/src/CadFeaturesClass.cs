/*
 * Wraps a COM collection of CAD features. Each call runs in the COM object. Some calls change the
 * members, some look members up by name or from faces, and two return late-bound property objects.
 * Pattern features are propagated from, or removed against, a whole collection.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the COM class id that construction activates.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("0026E21C-5269-4590-AE75-9A41D32762F1"), ClassInterface(ClassInterfaceType.None)]
    public class CadFeaturesClass : ICadFeatures, CadFeatures, IEnumerable
    {
        /// <summary>
        /// Faces is passed by reference. The matching features come back as a new CadFeatures
        /// collection interface.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        public virtual extern CadFeatures GetCadFeaturesFromFaces([In] ref Array Faces);
        /// <summary>
        /// pItem crosses as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] CadFeature pItem);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        public virtual extern void RemoveAll();
        /// <summary>
        /// DispId -4 is the standard COM new-enum member. The custom marshaler turns the returned
        /// IEnumVARIANT into an IEnumerator for foreach.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Propagation works against a second collection, pAllCadFeatures, which crosses as an
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        public virtual extern void PropagatePatternFeatures([In, MarshalAs(UnmanagedType.Interface)] CadFeatures pAllCadFeatures);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
        public virtual extern void RemovePatternFeatures();
        /// <summary>
        /// Name is marshalled as a BSTR, and the feature comes back as an interface.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)]
        public virtual extern CadFeature LookUpByName([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// The result is an IDispatch object, so its members can be reached only by late binding,
        /// for example through dynamic.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        public virtual extern object GetNonVariantProperties();
        /// <summary>
        /// Like GetNonVariantProperties, this returns an IDispatch object that callers reach only
        /// by late binding.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object GetCommonProperties();
        /// <summary>
        /// Index crosses as a VARIANT, so it can be any value a VARIANT can carry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
    }
}
