/*
 * Declares managed views of native COM interfaces so .NET code can call feature objects. Two
 * vtable-only interfaces read and write optional hole and volume parameters, a dual interface runs
 * geometric operations on features, and IPersist with IPersistStream save an object to a stream
 * and load it back. No method has a body here: the runtime forwards each call to the COM object
 * behind the interface. For the IUnknown-based interfaces, each call goes to a vtable slot fixed
 * by declaration order, so members must stay in the order shown.
 */
namespace EspritFeatures
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Binds by vtable position, not by the DispId values, because the interface derives from
    /// IUnknown only. Moving, adding or removing a member shifts every later slot and sends calls
    /// to the wrong native method. The hidden and restricted flags mark it as not meant for
    /// browsing or macro use.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FRestricted)]
    [Guid("EF2AD188-EA97-442B-9CB7-7F67899060F7")]
    public interface IFeatureHole
    {
        
        /// <summary>
        /// Each parameter is kept as a value plus a separate presence flag. setDepth stores the
        /// number, while setHasDepth and hasDepth write and read the flag.
        /// </summary>
        [DispId(1610678272)]
        void setDepth(double __MIDL__IFeatureHole0000);
        
        [DispId(1610678273)]
        void setHasDepth(bool __MIDL__IFeatureHole0001);
        
        [DispId(1610678274)]
        bool hasDepth();
        
        /// <summary>
        /// The depth comes back through the ref argument, separate from the bool result. Because it
        /// is ref, the caller must initialize the variable first, as in double d = 0; followed by
        /// getDepth(ref d).
        /// </summary>
        [DispId(1610678275)]
        bool getDepth(ref double __MIDL__IFeatureHole0003);
        
        [DispId(1610678276)]
        void setDiameter(double __MIDL__IFeatureHole0005);
        
        [DispId(1610678277)]
        void setHasDiameter(bool __MIDL__IFeatureHole0006);
        
        [DispId(1610678278)]
        bool hasDiameter();
        
        [DispId(1610678279)]
        bool getDiameter(ref double __MIDL__IFeatureHole0008);
        
        [DispId(1610678280)]
        void setChamferAngle(double __MIDL__IFeatureHole0010);
        
        [DispId(1610678281)]
        void setHasChamferAngle(bool __MIDL__IFeatureHole0011);
        
        [DispId(1610678282)]
        bool hasChamferAngle();
        
        [DispId(1610678283)]
        bool getChamferAngle(ref double __MIDL__IFeatureHole0013);
        
        [DispId(1610678284)]
        void setChamferDiameter(double __MIDL__IFeatureHole0015);
        
        [DispId(1610678285)]
        void setHasChamferDiameter(bool __MIDL__IFeatureHole0016);
        
        [DispId(1610678286)]
        bool hasChamferDiameter();
        
        [DispId(1610678287)]
        bool getChamferDiameter(ref double __MIDL__IFeatureHole0018);
        
        [DispId(1610678288)]
        void setHeadAngle(double __MIDL__IFeatureHole0020);
        
        [DispId(1610678289)]
        void setHasHeadAngle(bool __MIDL__IFeatureHole0021);
        
        [DispId(1610678290)]
        bool hasHeadAngle();
        
        [DispId(1610678291)]
        bool getHeadAngle(ref double __MIDL__IFeatureHole0023);
        
        /// <summary>
        /// Unlike the other values, Through is a bool, so getThrough returns it through a ref bool.
        /// </summary>
        [DispId(1610678292)]
        void setThrough(bool __MIDL__IFeatureHole0025);
        
        [DispId(1610678293)]
        void setHasThrough(bool __MIDL__IFeatureHole0026);
        
        [DispId(1610678294)]
        bool hasThrough();
        
        [DispId(1610678295)]
        bool getThrough(ref bool __MIDL__IFeatureHole0028);
        
        [DispId(1610678296)]
        void setBoreDepth(double __MIDL__IFeatureHole0030);
        
        [DispId(1610678297)]
        void setHasBoreDepth(bool __MIDL__IFeatureHole0031);
        
        [DispId(1610678298)]
        bool hasBoreDepth();
        
        [DispId(1610678299)]
        bool getBoreDepth(ref double __MIDL__IFeatureHole0033);
        
        /// <summary>
        /// The bore diameter members run getter first and setter last, the reverse of the groups
        /// above. The native slots follow this order, so it must be kept as declared rather than
        /// lined up with the rest.
        /// </summary>
        [DispId(1610678300)]
        bool getBoreDiameter(ref double __MIDL__IFeatureHole0035);
        
        [DispId(1610678301)]
        void setHasBoreDiameter(bool __MIDL__IFeatureHole0037);
        
        [DispId(1610678302)]
        bool hasBoreDiameter();
        
        [DispId(1610678303)]
        void setBoreDiameter(double __MIDL__IFeatureHole0039);
    }
    
    /// <summary>
    /// With no InterfaceType attribute this interface is imported as dual. It can be called
    /// early-bound through the vtable in declaration order, or late-bound through IDispatch by
    /// DispIds 1 to 19, so both the order and the DispIds must stay unchanged. Each operation takes
    /// the feature to work on as an argument.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("C6F6055B-2403-4206-88C5-79ED2F586E0F")]
    public interface IFeatureUtility
    {
        [DispId(1)]
        double Length([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea);
        
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComPoint PointAlong([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] double Distance);
        
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComVector TangentAlong([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] double Distance);
        
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComPoint ExtremityPoint([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] EspritGeometryBase.geoExtremityType Extremity);
        
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComVector ExtremityTangent([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] EspritGeometryBase.geoExtremityType Extremity);
        
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature Reverse([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea);
        
        /// <summary>
        /// Besides the distance, three EspritConstants enums are passed across COM as their integer
        /// values, so their members must match the native definitions.
        /// </summary>
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature Offset2D([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] double Distance, [In()] EspritConstants.espOffsetSide Side, [In()] EspritConstants.espSharpCornerMode Corner, [In()] EspritConstants.espLookAheadMode LookAhead);
        
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature Limit([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] double Distance, [In()] EspritGeometryBase.geoExtremityType Extremity);
        
        [DispId(9)]
        EspritConstants.espClockDirection Direction([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea);
        
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature Append([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea1, [In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea2);
        
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature CornerBlend([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] double CWRadius, [In()] double CCWRadius);
        
        [DispId(12)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature Split([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] double Distance);
        
        [DispId(13)]
        double LengthAlong([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPoint);
        
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature ChangeStartPoint([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPoint);
        
        /// <summary>
        /// Gives two results: an int as the return value and a double through the out parameter.
        /// Unlike the ref getters of IFeatureHole, the caller need not initialize the out variable.
        /// </summary>
        [DispId(15)]
        int ElementAlong([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In()] double Distance, out double pLengthOnElement);
        
        /// <summary>
        /// Pairs with GetSubFeature: the count tells how many sub-features the Index argument can
        /// reach.
        /// </summary>
        [DispId(16)]
        int GetSubFeatureCount([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pFeat);
        
        [DispId(17)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature GetSubFeature([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In()] int Index);
        
        [DispId(18)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComPoint SnapPoint([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] EspritGeometryBase.geoSnapType Extremity);
        
        [DispId(19)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComVector SnapTangent([In()] [MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In()] EspritGeometryBase.geoSnapType Extremity);
    }
    
    /// <summary>
    /// Binds by vtable order like IFeatureHole, but its groups run setter, has, setHas, get, and
    /// its getters use out instead of ref. Code written against one interface cannot be reused for
    /// the other by renaming alone.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FRestricted)]
    [Guid("F1343F93-46E7-4A69-9E07-7480235EB717")]
    public interface IFeatureVolume2
    {
        
        [DispId(1610678272)]
        void setDepth(double __MIDL__IFeatureVolume20000);
        
        [DispId(1610678273)]
        bool hasDepth();
        
        [DispId(1610678274)]
        void setHasDepth(bool __MIDL__IFeatureVolume20002);
        
        [DispId(1610678275)]
        bool getDepth(out double __MIDL__IFeatureVolume20003);
        
        [DispId(1610678276)]
        void setDraft(double __MIDL__IFeatureVolume20005);
        
        [DispId(1610678277)]
        bool hasDraft();
        
        [DispId(1610678278)]
        void setHasDraft(bool __MIDL__IFeatureVolume20007);
        
        [DispId(1610678279)]
        bool getDraft(out double __MIDL__IFeatureVolume20008);
        
        [DispId(1610678280)]
        void setCutSide(int __MIDL__IFeatureVolume20010);
        
        [DispId(1610678281)]
        bool hasCutSide();
        
        [DispId(1610678282)]
        void setHasCutSide(bool __MIDL__IFeatureVolume20012);
        
        [DispId(1610678283)]
        bool getCutSide(out int __MIDL__IFeatureVolume20013);
        
        /// <summary>
        /// Start has no presence-flag pair, and the point crosses as a COM interface pointer in
        /// both directions.
        /// </summary>
        [DispId(1610678284)]
        void setStart([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint __MIDL__IFeatureVolume20015);
        
        [DispId(1610678285)]
        bool getStart([Out()] [MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComPoint __MIDL__IFeatureVolume20016);
        
        [DispId(1610678286)]
        void setLeadIn([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint __MIDL__IFeatureVolume20018);
        
        [DispId(1610678287)]
        bool hasLeadIn();
        
        [DispId(1610678288)]
        bool getLeadIn([Out()] [MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComPoint __MIDL__IFeatureVolume20020);
        
        [DispId(1610678289)]
        void setLeadOut([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint __MIDL__IFeatureVolume20022);
        
        [DispId(1610678290)]
        bool hasLeadOut();
        
        [DispId(1610678291)]
        bool getLeadOut([Out()] [MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComPoint __MIDL__IFeatureVolume20024);
        
        [DispId(1610678292)]
        void setThrough(bool __MIDL__IFeatureVolume20026);
        
        [DispId(1610678293)]
        bool hasThrough();
        
        [DispId(1610678294)]
        void setHasThrough(bool __MIDL__IFeatureVolume20028);
        
        [DispId(1610678295)]
        bool getThrough(out bool __MIDL__IFeatureVolume20029);
        
        /// <summary>
        /// Orientation has a flag query but no flag setter. hasBoundary and hasVolume at the end
        /// are queries with no matching setters on this interface.
        /// </summary>
        [DispId(1610678296)]
        void setOrientation(int __MIDL__IFeatureVolume20031);
        
        [DispId(1610678297)]
        bool hasOrientation();
        
        [DispId(1610678298)]
        bool getOrientation(out int __MIDL__IFeatureVolume20033);
        
        [DispId(1610678299)]
        bool hasBoundary();
        
        [DispId(1610678300)]
        bool hasVolume();
    }
    
    /// <summary>
    /// This is the standard COM persistence interface, known by its IID. .NET interface inheritance
    /// does not add the base's members to the COM vtable, so IPersist's GetClassID is declared
    /// again here as the first method. Without it, IsDirty, Load, Save and GetSizeMax would each
    /// land one slot off.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [Guid("00000109-0000-0000-C000-000000000046")]
    public interface IPersistStream : IPersist
    {
        /// <summary>
        /// The runtime supplies this body and forwards the call through the object's vtable. A
        /// failing HRESULT from the native side surfaces as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetClassID(out System.Guid pClassID);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void IsDirty();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        
        /// <summary>
        /// fClearDirty is a COM BOOL passed as an int. A nonzero value asks the object to clear its
        /// dirty state after writing to the stream, and 0 leaves that state unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, int fClearDirty);
        
        /// <summary>
        /// Reports through the out argument the largest number of bytes Save may need, so a caller
        /// can size a stream before saving.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
    
    /// <summary>
    /// This is the base COM persistence interface. GetClassID returns the class identifier a caller
    /// can store with the saved data, so a matching object can be created before Load is called.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [Guid("0000010C-0000-0000-C000-000000000046")]
    public interface IPersist
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetClassID(out System.Guid pClassID);
    }
}
