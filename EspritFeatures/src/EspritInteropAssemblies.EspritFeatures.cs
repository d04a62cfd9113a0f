/*
 * Declares a managed view of a COM interface, so .NET code can call a chain feature object that
 * lives outside the runtime. No member has a body: each is an InternalCall stub that the runtime
 * forwards to the COM object, and the MarshalAs attributes fix how each string, object, VARIANT
 * and interface pointer crosses the boundary. The members form three groups: feature settings, a
 * collection surface over ComFeatureElement values (indexer, Add, Insert, Remove, RemoveAll,
 * Count, enumerator), and measurements or machining values. Dispatch IDs serve late-bound callers,
 * and declaration order fixes the vtable slots for early-bound callers, so neither may change on
 * the managed side alone.
 */
namespace EspritFeatures
{
    /// <summary>
    /// ComImport makes the runtime reach this interface on a COM object through QueryInterface with
    /// the Guid below, not through a managed type. If the Guid does not match the interface the
    /// object exposes, the cast fails with InvalidCastException. For an imported interface, vtable
    /// slots follow this interface's own declarations in order, so inserting, removing or
    /// reordering members shifts every later slot for early-bound calls.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(((short)(4288)))]
    [System.Runtime.InteropServices.Guid("178C5E03-B3E4-408F-8CAE-F0CB93FF8537")]
    public interface IComChainFeature : EspritFeatures.IComFeature
    {
        
        /// <summary>
        /// Late-bound callers reach this property by dispatch ID 6, not by name. The same number is
        /// repeated on each accessor, so renumbering it here alone would send calls to a different
        /// member of the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(6)]
        EspritFeatures.geoFeatureType FeatureType
        {
            // InternalCall with no body means the runtime supplies the call through the interface
            // vtable. A failing HRESULT from the COM object comes back to the caller as an
            // exception rather than as a return value.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(6)]
            get;
            // In marks the value as flowing only into the COM object; nothing is written back to
            // the caller's variable.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(6)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// The result is marshaled from an IDispatch pointer and typed only as object. Callers must
        /// cast it to the interface they need, and that cast issues a QueryInterface on the
        /// returned COM object, which throws InvalidCastException if the object lacks that
        /// interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.InteropServices.DispId(7)]
        object Clone();
        
        /// <summary>
        /// Crosses as a plain 32-bit integer with no marshaling attribute. No range is checked on
        /// the managed side, so any limit is left to the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        int WorkCoordinateNumber
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(8)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(8)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(9)]
        int WorkPlaneNumber
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(9)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(9)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(10)]
        string Name
        {
            // The getter receives a BSTR, which the marshaler converts to a managed string and
            // then frees. The setter builds a temporary BSTR from the managed string for the
            // length of the call, and a null string goes across as a null BSTR.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispId(10)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(10)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Typed as object but marshaled as IDispatch in both directions. A value passed to the
        /// setter must be a COM object or a managed object the runtime can expose through
        /// IDispatch, and a value read back needs a cast before use.
        /// </summary>
        [System.Runtime.InteropServices.DispId(11)]
        object CustomProperties
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [System.Runtime.InteropServices.DispId(11)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(11)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            set;
        }
        
        /// <summary>
        /// This call and the next carry no data across the boundary, so their whole effect lies in
        /// the COM object. If either returns a failing HRESULT, it throws.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743819)]
        [System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
        void SetBeforeModify();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743820)]
        [System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
        void SetModified();
        
        /// <summary>
        /// UnmanagedType.Struct on an object parameter passes it as a VARIANT, and the managed type
        /// of v picks the VARIANT type. For example, an int becomes VT_I4, a double becomes VT_R8
        /// and a string becomes VT_BSTR, so the caller's boxed type decides what the COM object
        /// receives.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743821)]
        [System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
        void PutPropertyValue([System.Runtime.InteropServices.In()] EspritProperties.espReservedCustomPropertyType eType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object v);
        
        /// <summary>
        /// The returned VARIANT is converted back to a boxed managed value according to its VARIANT
        /// type, so callers must check or cast the result. A VT_EMPTY result arrives as null.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(1610743822)]
        [System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
        object GetPropertyValue([System.Runtime.InteropServices.In()] EspritProperties.espReservedCustomPropertyType eType);
        
        /// <summary>
        /// Crosses as an IComMatrix interface pointer in both directions. Whatever is assigned must
        /// be a COM object that answers for that interface.
        /// </summary>
        [System.Runtime.InteropServices.DispId(14)]
        EspritGeometryBase.IComMatrix FeaturePlane
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispId(14)]
            [System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(14)]
            [System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// Dispatch ID 0 is the COM default member, so a late-bound indexed access without a member
        /// name reaches this indexer. It has no setter, and the managed side checks neither the
        /// range nor the base of Index.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        EspritFeatures.ComFeatureElement this[[System.Runtime.InteropServices.In()] int Index] {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispId(0)]
            get;
        }
        
        /// <summary>
        /// Takes the same ComFeatureElement type the indexer returns, passed as an interface
        /// pointer. A null argument goes across as a null pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        void Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritFeatures.ComFeatureElement pIComFeatureElement);
        
        [System.Runtime.InteropServices.DispId(2)]
        int Count
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(2)]
            get;
        }
        
        /// <summary>
        /// Takes the same int type as the indexer. If the COM object rejects the index with a
        /// failing HRESULT, the call throws.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        void Remove([System.Runtime.InteropServices.In()] int Index);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        void RemoveAll();
        
        /// <summary>
        /// Dispatch ID -4 is the standard COM ID for a new enumerator.
        /// EnumeratorToEnumVariantMarshaler wraps the IEnumVARIANT that the object returns as a
        /// managed IEnumerator, which is what lets foreach walk this interface through the
        /// GetEnumerator pattern. Each Current value arrives as object and must be cast to the
        /// expected interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [System.Runtime.InteropServices.DispId(-4)]
        [System.Runtime.InteropServices.TypeLibFunc(((short)(1)))]
        System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Takes the position first and the element second, while Add takes only the element. The
        /// element crosses as an interface pointer in both calls, and the position is not
        /// bounds-checked on the managed side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        void Insert([System.Runtime.InteropServices.In()] int InsertBeforeIndex, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritFeatures.ComFeatureElement pIComFeatureElement);
        
        /// <summary>
        /// Both lead points cross as IComPoint interface pointers in each direction. Assigning null
        /// passes a null pointer, and the COM object decides whether it accepts that.
        /// </summary>
        [System.Runtime.InteropServices.DispId(12)]
        EspritGeometryBase.IComPoint LeadInPoint
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispId(12)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(12)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(13)]
        EspritGeometryBase.IComPoint LeadOutPoint
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispId(13)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(13)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// This measurement and the ones below it that lack a setter are read-only here. Each read
        /// is a separate call into the COM object, so code that uses a value several times in a
        /// loop can hold it in a local instead of calling across the boundary again.
        /// </summary>
        [System.Runtime.InteropServices.DispId(16)]
        double Area
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(16)]
            get;
        }
        
        [System.Runtime.InteropServices.DispId(17)]
        bool IsClosed
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(17)]
            get;
        }
        
        /// <summary>
        /// An enum is marshaled as its underlying integer. A value cast from an int outside the
        /// defined members therefore still reaches the COM object unchanged, with no check on the
        /// managed side.
        /// </summary>
        [System.Runtime.InteropServices.DispId(241)]
        EspritConstants.espOffsetSide CutSide
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(241)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(241)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(242)]
        double SmallestRadius
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(242)]
            get;
        }
        
        [System.Runtime.InteropServices.DispId(244)]
        double MaxZ
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(244)]
            get;
        }
        
        [System.Runtime.InteropServices.DispId(245)]
        double MinZ
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(245)]
            get;
        }
        
        [System.Runtime.InteropServices.DispId(246)]
        double BoundingBoxLength
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(246)]
            get;
        }
        
        [System.Runtime.InteropServices.DispId(247)]
        double BoundingBoxWidth
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(247)]
            get;
        }
        
        /// <summary>
        /// Uses the same integer marshaling as CutSide. Its get and set share dispatch ID 248, so a
        /// late-bound read and write of this setting go through one ID.
        /// </summary>
        [System.Runtime.InteropServices.DispId(248)]
        EspritConstants.espMaterialRemoval MaterialRemoval
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(248)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(248)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(249)]
        double Length
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(249)]
            get;
        }
        
        /// <summary>
        /// Takes and returns nothing. Any change it makes can only be observed by reading the
        /// elements or measurements again after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(250)]
        void FixTangencies();
        
        /// <summary>
        /// Takes an enum selector and returns an IComPoint pointer. The parameter here and the one
        /// in SnapPoint are both named ExtModif but have different enum types, so values cannot be
        /// swapped between the two calls without a cast.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispId(251)]
        EspritGeometryBase.IComPoint ExtremityPoint([System.Runtime.InteropServices.In()] EspritGeometryBase.geoExtremityType ExtModif);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispId(252)]
        EspritGeometryBase.IComPoint SnapPoint([System.Runtime.InteropServices.In()] EspritGeometryBase.geoSnapType ExtModif);
        
        /// <summary>
        /// Crosses as a ComBridges interface pointer in both directions. The setter accepts only an
        /// object that answers for that interface.
        /// </summary>
        [System.Runtime.InteropServices.DispId(253)]
        EspritFeatures.ComBridges Bridges
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispId(253)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(253)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(21)]
        double Depth
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(21)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(21)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Draft and DraftAngle are separate properties with their own dispatch IDs, 22 and 27.
        /// Each set goes through its own ID, and nothing on the managed side links one value to the
        /// other.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        double Draft
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(22)]
            [System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(22)]
            [System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(27)]
        double DraftAngle
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(27)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(27)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
    }
}
