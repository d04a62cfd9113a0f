#pragma warning disable 1591

namespace EspritFeatures
{
    /// <summary>
    /// For a ComImport interface the runtime builds the vtable only from this interface's own
    /// declarations, in source order. That is why members also found on IComFeature are declared
    /// again here with the same DispIds (Clone 7, Add 1, Remove 3, RemoveAll 4, Insert 5,
    /// FixTangencies 250). Moving, adding or deleting a member shifts every later slot, so
    /// early-bound calls would reach the wrong method while late-bound calls by DispId would still
    /// resolve. The Guid is the interface identifier the runtime asks for in QueryInterface when a
    /// wrapper is cast to this type.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A4E755D8-55CB-4260-B987-321B6DAC6FCE")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface IComDraftConicFeature : IComFeature
    {

        /// <summary>
        /// Each property becomes separate vtable slots, getter first and then setter, so accessor
        /// order counts as much as member order. The DispId appears on the property and on both
        /// accessors so late-bound callers reach the same member either way.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        geoFeatureType FeatureType
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(6)]
            get;

            // The In attribute marks the enum value as passed into the call only; nothing is
            // copied back to the caller.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(6)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }

        /// <summary>
        /// The clone comes back as an IDispatch pointer and surfaces as object. Callers cast it to
        /// the interface they expect, and that cast performs a QueryInterface on the returned
        /// object, throwing InvalidCastException if it does not support the interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Clone();

        /// <summary>
        /// WorkCoordinateNumber and WorkPlaneNumber are 32-bit integers passed by value in both
        /// directions. No range is checked on the managed side; any check happens in the COM object
        /// and shows up only as an exception from a failing HRESULT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        int WorkCoordinateNumber
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(8)]
            get;

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(8)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }

        [System.Runtime.InteropServices.DispIdAttribute(9)]
        int WorkPlaneNumber
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(9)]
            get;

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(9)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }

        /// <summary>
        /// Name crosses the boundary as a BSTR. For the setter the marshaller allocates a BSTR from
        /// the managed string and frees it after the call. For the getter it converts the returned
        /// BSTR into a managed string and releases the native copy.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        string Name
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(10)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(10)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// CustomProperties is exchanged as an IDispatch pointer typed as object. Callers cast the
        /// result before use, and anything assigned is marshalled through IDispatch.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        object CustomProperties
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(11)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(11)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            set;
        }

        /// <summary>
        /// SetBeforeModify and SetModified take no arguments and return nothing. FHidden keeps them
        /// out of type-library browsers. Their DispIds, and those of PutPropertyValue and
        /// GetPropertyValue, must stay exactly as on IComFeature so late-bound calls resolve the
        /// same way on both interfaces.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000B)]
        void SetBeforeModify();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000C)]
        void SetModified();

        /// <summary>
        /// UnmanagedType.Struct on an object parameter sends the value as a VARIANT. A boxed int,
        /// double, string, bool or COM object is converted to the matching VARIANT type, and the
        /// COM side decides which types each eType accepts.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000D)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void PutPropertyValue([System.Runtime.InteropServices.In()] EspritProperties.espReservedCustomPropertyType eType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object v);

        /// <summary>
        /// The returned VARIANT is unpacked into a boxed CLR value or a runtime callable wrapper.
        /// Callers must unbox or cast to the type that belongs to the eType they asked for.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000E)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetPropertyValue([System.Runtime.InteropServices.In()] EspritProperties.espReservedCustomPropertyType eType);

        /// <summary>
        /// FeaturePlane passes an IComMatrix interface pointer in both directions. It is hidden
        /// from browsers but is an ordinary read-write member for code that calls it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        EspritGeometryBase.IComMatrix FeaturePlane
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(14)]
            [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(14)]
            [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }

        /// <summary>
        /// DispId 0 makes this read-only indexer the default member, so late-bound callers can
        /// write feature(i) without naming it. Any check on Index, including its base and upper
        /// bound, happens on the COM side. An out-of-range index appears only as the exception the
        /// runtime raises for the failing HRESULT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        ComFeatureElement this[[System.Runtime.InteropServices.In()] int Index]
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Add takes the element as a typed interface pointer and returns nothing, and it takes no
        /// position. To place an element anywhere specific, use Insert with the index it should
        /// precede.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ComFeatureElement pIComFeatureElement);

        /// <summary>
        /// Count is read-only. Together with the indexer it gives the positions that Remove and
        /// Insert take.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        int Count
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(2)]
            get;
        }

        /// <summary>
        /// Remove and RemoveAll return nothing, so a bad index or a failed removal is visible only
        /// as an exception from a failing HRESULT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Remove([System.Runtime.InteropServices.In()] int Index);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void RemoveAll();

        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM. The COM object hands back an IEnumVARIANT, and
        /// EnumeratorToEnumVariantMarshaler wraps it as a managed IEnumerator, so foreach on this
        /// interface walks the elements. FRestricted keeps scripting clients from calling it by
        /// name. The marshaler is found through its assembly-qualified string, which must resolve
        /// at run time or the call cannot marshal its result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Insert takes the index of the element that the new one is placed in front of. DispId 5
        /// matches Insert on IComFeature, while IComFreeFormFeature gives that same DispId to
        /// AddFreeFormFeatureElement.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void Insert([System.Runtime.InteropServices.In()] int InsertBeforeIndex, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ComFeatureElement pIComFeatureElement);

        /// <summary>
        /// LeadInPoint and LeadOutPoint exchange IComPoint interface pointers. Their DispIds 12 and
        /// 13 come after Insert's 5 in declaration order, which shows that slot order follows
        /// declaration order rather than DispId order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        EspritGeometryBase.IComPoint LeadInPoint
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(12)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(12)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }

        [System.Runtime.InteropServices.DispIdAttribute(13)]
        EspritGeometryBase.IComPoint LeadOutPoint
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(13)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(13)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }

        /// <summary>
        /// Area, IsClosed, SmallestRadius, MaxZ, MinZ, BoundingBoxLength, BoundingBoxWidth and
        /// Length have only getters here. Assigning them from managed code does not compile, and
        /// their values come from the COM object on each read.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        double Area
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(16)]
            get;
        }

        [System.Runtime.InteropServices.DispIdAttribute(17)]
        bool IsClosed
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(17)]
            get;
        }

        /// <summary>
        /// CutSide and MaterialRemoval use enums from EspritConstants, and enums marshal as their
        /// underlying integer. A value outside the declared members is passed through unchanged, so
        /// any validation happens in the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(241)]
        EspritConstants.espOffsetSide CutSide
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(241)]
            get;

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(241)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }

        [System.Runtime.InteropServices.DispIdAttribute(242)]
        double SmallestRadius
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(242)]
            get;
        }

        [System.Runtime.InteropServices.DispIdAttribute(244)]
        double MaxZ
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(244)]
            get;
        }

        [System.Runtime.InteropServices.DispIdAttribute(245)]
        double MinZ
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(245)]
            get;
        }

        [System.Runtime.InteropServices.DispIdAttribute(246)]
        double BoundingBoxLength
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(246)]
            get;
        }

        [System.Runtime.InteropServices.DispIdAttribute(247)]
        double BoundingBoxWidth
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(247)]
            get;
        }

        /// <summary>
        /// Like CutSide, MaterialRemoval is read-write, with the getter slot before the setter
        /// slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(248)]
        EspritConstants.espMaterialRemoval MaterialRemoval
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(248)]
            get;

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(248)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }

        [System.Runtime.InteropServices.DispIdAttribute(249)]
        double Length
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(249)]
            get;
        }

        /// <summary>
        /// FixTangencies takes no arguments and returns nothing. Its effect can be seen only
        /// through the elements or the computed properties read afterwards.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(250)]
        void FixTangencies();

        /// <summary>
        /// ExtremityPoint and SnapPoint each take one enum that selects which point to return, and
        /// both hand back an IComPoint interface. The parameter is named ExtModif in both, although
        /// SnapPoint's is a geoSnapType rather than a geoExtremityType, so the type decides which
        /// enum a caller passes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(251)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        EspritGeometryBase.IComPoint ExtremityPoint([System.Runtime.InteropServices.In()] EspritGeometryBase.geoExtremityType ExtModif);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(252)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        EspritGeometryBase.IComPoint SnapPoint([System.Runtime.InteropServices.In()] EspritGeometryBase.geoSnapType ExtModif);

        /// <summary>
        /// Bridges is read-write and exchanges a ComBridges interface pointer in both directions.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(253)]
        ComBridges Bridges
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(253)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(253)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }

        /// <summary>
        /// CreateRuledFeature returns a typed ComFeature interface rather than an IDispatch object,
        /// so its result needs no cast. DispIds 25 and 26 come last in declaration order even
        /// though they are smaller than those above them, and moving them would change their vtable
        /// slots.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ComFeature CreateRuledFeature();

        /// <summary>
        /// ChangeTapers takes two element indexes and two doubles, all by value. With int, double,
        /// int, double in that order, the arguments must follow the declared positions exactly,
        /// because early-bound calls bind by position.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        void ChangeTapers([System.Runtime.InteropServices.In()] int vbStartElement, [System.Runtime.InteropServices.In()] double StartTaper, [System.Runtime.InteropServices.In()] int vbEndElement, [System.Runtime.InteropServices.In()] double EndTaper);
    }

    /// <summary>
    /// IComFeature is the interface IComDraftConicFeature derives from, so casting a draft conic
    /// wrapper to IComFeature performs a QueryInterface for this Guid. Its members carry the
    /// DispIds that the derived interface repeats, and any change here must be mirrored there to
    /// keep late-bound behaviour the same.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("8574B468-E01E-488A-9283-60871F26A0BD")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface IComFeature : IComBaseFeature, System.Collections.IEnumerable
    {

        /// <summary>
        /// On the feature interfaces Clone uses DispId 7, while both element interfaces use 13.
        /// DispIds belong to each interface separately and must not be unified.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Clone();

        /// <summary>
        /// The four hidden members use the same high DispIds as on IComDraftConicFeature and
        /// IComFreeFormFeature. On IComFeatureElement, however, 0x6002000B means GetPropertyValue,
        /// which shows that these numbers are local to each interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000B)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void SetBeforeModify();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000C)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void SetModified();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000D)]
        void PutPropertyValue([System.Runtime.InteropServices.In()] EspritProperties.espReservedCustomPropertyType eType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object v);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000E)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetPropertyValue([System.Runtime.InteropServices.In()] EspritProperties.espReservedCustomPropertyType eType);

        /// <summary>
        /// Add here takes a ComFeatureElement and returns nothing. The free-form Add further on
        /// takes a geometry object plus an element type and returns an element, so calling code
        /// cannot be moved between the two interfaces unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ComFeatureElement pIComFeatureElement);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Remove([System.Runtime.InteropServices.In()] int Index);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void RemoveAll();

        /// <summary>
        /// Because foreach binds to the public GetEnumerator it finds on the static type, a
        /// variable typed as IComFeature uses this declaration and gets the marshalled IEnumerator
        /// of the COM IEnumVARIANT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Insert puts the element before InsertBeforeIndex. The index is checked, if at all, on
        /// the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void Insert([System.Runtime.InteropServices.In()] int InsertBeforeIndex, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ComFeatureElement pIComFeatureElement);

        /// <summary>
        /// FixTangencies, ExtremityPoint and SnapPoint keep DispIds 250 to 252, the same as on
        /// IComDraftConicFeature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(250)]
        void FixTangencies();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(251)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        EspritGeometryBase.IComPoint ExtremityPoint([System.Runtime.InteropServices.In()] EspritGeometryBase.geoExtremityType ExtModif);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(252)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        EspritGeometryBase.IComPoint SnapPoint([System.Runtime.InteropServices.In()] EspritGeometryBase.geoSnapType ExtModif);
    }

    /// <summary>
    /// IComFeatureElement is a dual interface with no base interface and no enumeration. It exposes
    /// cloning, a length query and the hidden modify and property members, each with DispIds of its
    /// own that differ from the feature interfaces.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("99A07547-FA34-419C-8599-7BB723674939")]
    [System.Runtime.InteropServices.ComImport()]
    public interface IComFeatureElement
    {

        /// <summary>
        /// Clone returns an IDispatch-marshalled object here too, so callers cast it, and the cast
        /// performs a QueryInterface on the copy.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Clone();

        /// <summary>
        /// GetElementLength is a method rather than a property and returns a double by value. It
        /// has no setter counterpart.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        double GetElementLength();

        /// <summary>
        /// These DispIds are one lower than the matching ones on IComFreeFormFeatureElement:
        /// SetBeforeModify is 0x60020008 here and 0x60020009 there. Copying declarations between
        /// the two element interfaces without keeping each DispId would send late-bound calls to
        /// the wrong member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(0x60020008)]
        void SetBeforeModify();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0x60020009)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void SetModified();

        /// <summary>
        /// Property values travel as VARIANTs, as on the feature interfaces, but under DispIds
        /// 0x6002000A and 0x6002000B, which belong to this interface only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000A)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void PutPropertyValue([System.Runtime.InteropServices.In()] EspritProperties.espReservedCustomPropertyType eType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object v);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000B)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetPropertyValue([System.Runtime.InteropServices.In()] EspritProperties.espReservedCustomPropertyType eType);
    }

    /// <summary>
    /// IComFreeFormFeature derives from IComBaseFeature and IEnumerable but not from IComFeature. A
    /// free-form wrapper therefore casts to IComFeature only if the COM object itself answers that
    /// QueryInterface. It declares no Insert of its own, and its Add has a different shape.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("36C8BF31-A736-4748-82D6-D583253A7D7E")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface IComFreeFormFeature : IComBaseFeature, System.Collections.IEnumerable
    {

        /// <summary>
        /// Clone and the four hidden members use the same DispIds as on IComFeature, so late-bound
        /// code calling them by DispId behaves alike on both feature kinds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Clone();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000B)]
        void SetBeforeModify();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000C)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void SetModified();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000D)]
        void PutPropertyValue([System.Runtime.InteropServices.In()] EspritProperties.espReservedCustomPropertyType eType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object v);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000E)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetPropertyValue([System.Runtime.InteropServices.In()] EspritProperties.espReservedCustomPropertyType eType);

        /// <summary>
        /// Add takes an object marshalled as IDispatch together with an espFreeFormElementType and
        /// returns the ComFreeFormFeatureElement interface. The object must expose IDispatch, and
        /// the element type decides how the COM side treats it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ComFreeFormFeatureElement Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object GO, [System.Runtime.InteropServices.In()] EspritConstants.espFreeFormElementType FreeFormElementType);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Remove([System.Runtime.InteropServices.In()] int Index);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void RemoveAll();

        /// <summary>
        /// This enumeration works like the one on IComFeature: DISPID_NEWENUM, restricted from
        /// scripting, and a custom marshaler that turns IEnumVARIANT into IEnumerator for foreach.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// AddFreeFormFeatureElement takes an existing element as a typed interface pointer and
        /// returns nothing. Its DispId 5 is the one IComFeature gives to Insert, so late-bound code
        /// that calls member 5 does different things on the two feature kinds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void AddFreeFormFeatureElement([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ComFreeFormFeatureElement pIComFeatureElement);
    }

    /// <summary>
    /// IComFreeFormFeatureElement declares only Clone and the two hidden modify members. It has no
    /// length or property-value members of its own, unlike IComFeatureElement.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("98173523-A8D6-4F15-BD95-F99CA3FB0182")]
    [System.Runtime.InteropServices.ComImport()]
    public interface IComFreeFormFeatureElement
    {

        /// <summary>
        /// Clone uses DispId 13, as on IComFeatureElement, and returns an object to cast.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Clone();

        /// <summary>
        /// SetBeforeModify and SetModified are hidden and use 0x60020009 and 0x6002000A. These
        /// differ from IComFeatureElement's numbers and must be kept as declared.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(0x60020009)]
        void SetBeforeModify();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(0x6002000A)]
        void SetModified();
    }
}
#pragma warning restore 1591
