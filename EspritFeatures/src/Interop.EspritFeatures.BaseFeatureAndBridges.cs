/*
 * Declares the managed COM interop surface for a feature library: a creatable utility class whose
 * geometry operations take a ComFeature and return numbers, points, vectors or new features, plus
 * dispatch interfaces for base features, bridges and a bridge collection. No member has a managed
 * body. The runtime marshals each call to the COM component using its DispId and parameter
 * attributes. Changing a signature, attribute or DispId therefore breaks the binding with the
 * registered type library rather than any C# logic here.
 */
namespace EspritFeatures
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Constructing this class with new activates the COM object registered under the Guid, which
    /// FCanCreate allows. ClassInterfaceType.None means no automatic class interface is generated,
    /// so clients reach it through IFeatureUtility or FeatureUtility.
    /// </summary>
    [ComImport, Guid("11112084-D70E-4D75-8C70-ECDD380D04E5"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class FeatureUtilityClass : IFeatureUtility, FeatureUtility
    {
        /// <summary>
        /// Each extern InternalCall method is a stub that the runtime forwards to the COM object,
        /// and its DispId must match the type library entry for late-bound callers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        public virtual extern double Length([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea);
        /// <summary>
        /// Interface results are marshalled as COM interface pointers wrapped in runtime callable
        /// wrappers, and a null pointer from the component arrives as null.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern EspritGeometryBase.IComPoint PointAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] double Distance);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern EspritGeometryBase.IComVector TangentAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] double Distance);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern EspritGeometryBase.IComPoint ExtremityPoint([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] EspritGeometryBase.geoExtremityType Extremity);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern EspritGeometryBase.IComVector ExtremityTangent([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] EspritGeometryBase.geoExtremityType Extremity);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ComFeature Reverse([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea);
        /// <summary>
        /// Offset2D, like Reverse, Limit, Append, CornerBlend and Split, hands back a ComFeature
        /// from the call, and whether the input feature is altered is decided by the component.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern ComFeature Offset2D([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] double Distance, [In] EspritConstants.espOffsetSide Side, [In] EspritConstants.espSharpCornerMode Corner, [In] EspritConstants.espLookAheadMode LookAhead);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ComFeature Limit([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] double Distance, [In] EspritGeometryBase.geoExtremityType Extremity);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        public virtual extern EspritConstants.espClockDirection Direction([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ComFeature Append([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea1, [In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea2);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ComFeature CornerBlend([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] double CWRadius, [In] double CCWRadius);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        public virtual extern ComFeature Split([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] double Distance);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        public virtual extern double LengthAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPoint);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        public virtual extern ComFeature ChangeStartPoint([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPoint);
        /// <summary>
        /// ElementAlong returns an int and also fills pLengthOnElement through an out parameter
        /// written by the component, so callers need to read both.
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int ElementAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In] double Distance, out double pLengthOnElement);
        /// <summary>
        /// GetSubFeatureCount pairs with GetSubFeature: read the count first, then pass an Index to
        /// GetSubFeature, and the valid index base and range are set by the component.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetSubFeatureCount([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ComFeature GetSubFeature([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In] int Index);
        /// <summary>
        /// SnapPoint and SnapTangent take geoSnapType while ExtremityPoint and ExtremityTangent
        /// take geoExtremityType, so the two pairs accept different enum sets despite the shared
        /// parameter name Extremity.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern EspritGeometryBase.IComPoint SnapPoint([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] EspritGeometryBase.geoSnapType Extremity);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)]
        public virtual extern EspritGeometryBase.IComVector SnapTangent([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] EspritGeometryBase.geoSnapType Extremity);
    }

    /// <summary>
    /// FDual makes the interface reachable both through its vtable and through IDispatch with the
    /// listed DispIds, and FNonExtensible declares that the object adds no members at run time
    /// beyond those listed.
    /// </summary>
    [ComImport, Guid("D33E6505-ABC0-4CFF-8D74-7DE3E8464D03"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface IComBaseFeature
    {
        /// <summary>
        /// Clone's result is marshalled as IDispatch into object, so callers must cast it to the
        /// interface they need.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        object Clone();
        /// <summary>
        /// FHidden hides this and the next three members from type-library browsers, but they stay
        /// callable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x6002000b)]
        void SetBeforeModify();
        [DispId(0x6002000c), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
        void SetModified();
        /// <summary>
        /// PutPropertyValue and GetPropertyValue pass the value as a VARIANT
        /// (UnmanagedType.Struct), keyed by espReservedCustomPropertyType, so the managed value
        /// must be one that converts to a VARIANT.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x6002000d), MethodImpl(MethodImplOptions.InternalCall)]
        void PutPropertyValue([In] EspritProperties.espReservedCustomPropertyType eType, [In, MarshalAs(UnmanagedType.Struct)] object v);
        [return: MarshalAs(UnmanagedType.Struct)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000e)]
        object GetPropertyValue([In] EspritProperties.espReservedCustomPropertyType eType);
    }

    /// <summary>
    /// Exposes only two hidden members, both taking no arguments and returning nothing.
    /// </summary>
    [ComImport, Guid("94F6E34B-DD10-4EA2-8C92-4BE4720AF98B"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface IComBridge
    {
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020004)]
        void SetBeforeModify();
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020005)]
        void SetModified();
    }

    /// <summary>
    /// Inheriting IEnumerable lets foreach iterate the bridges, while Add, Remove, RemoveAll and
    /// Insert edit the collection held by the component.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), Guid("B1238699-ED9D-4DE2-987A-247DA735EC7F")]
    public interface IComBridges : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM id for a new-enumerator member, and the custom marshaler
        /// wraps the returned IEnumVARIANT as a managed IEnumerator. The new modifier hides
        /// IEnumerable.GetEnumerator so this COM-backed version is used.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        new IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] ComBridge Item);
        /// <summary>
        /// Remove and Insert identify positions by an int index whose base is defined by the
        /// component, and Insert places pIBridge before InsertBeforeIndex.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void RemoveAll();
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void Insert([In] int InsertBeforeIndex, [In, MarshalAs(UnmanagedType.Interface)] ComBridge pIBridge);
    }
}
