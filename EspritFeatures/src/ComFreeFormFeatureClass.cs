/*
 * Declares a COM-imported free-form feature that holds a collection of free-form feature elements.
 * It shares the cloning, display, digitizing, child-lookup, persistence and modify-event surface
 * of a feature element but has no manipulation interface. Every member is an extern InternalCall
 * stub that the runtime forwards to the native object, so the collection contents and their
 * ordering live only on the native side. Elements enter either by Add, which builds an element
 * from a geometry object, or by AddFreeFormFeatureElement, which takes an existing element. They
 * leave by Remove or RemoveAll and are read back by enumeration.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace EspritFeatures
{
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0, Culture=neutral, PublicKeyToken=null\0\0")]
    [Guid("2412BD37-9EA2-4CCF-BB93-70DC90861A1A")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public partial class ComFreeFormFeatureClass : IComFreeFormFeature, ComFreeFormFeature, _IOnModifyEvent_Event, EspritConstants.IClone, EspritGraphicsIO.IDisplay, EspritGraphicsIO.IDigitize, EspritGeometryBase.IRelationship, System.Collections.IEnumerable, IPersistStream
    {
        /// <summary>
        /// Late-bound callers reach this through dispatch id 7. The copy returns as IDispatch and
        /// must be cast.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object Clone();
        
        /// <summary>
        /// Flag 64 is FHidden. This member and the next three are hidden from type-library browsers
        /// yet callable through their DispIds.
        /// </summary>
        [TypeLibFunc((short)64)]
        [DispId(1610743819)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SetBeforeModify();
        
        [TypeLibFunc((short)64)]
        [DispId(1610743820)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SetModified();
        
        /// <summary>
        /// The value travels as a VARIANT, so any boxed value is accepted.
        /// </summary>
        [TypeLibFunc((short)64)]
        [DispId(1610743821)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void PutPropertyValue([In] EspritProperties.espReservedCustomPropertyType eType, [In, MarshalAs(UnmanagedType.Struct)] object v);
        
        /// <summary>
        /// The VARIANT result is unwrapped into an object that callers must cast.
        /// </summary>
        [TypeLibFunc((short)64)]
        [DispId(1610743822)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object GetPropertyValue([In] EspritProperties.espReservedCustomPropertyType eType);
        
        /// <summary>
        /// Accepts any geometry object as IDispatch together with the element type. The element it
        /// creates comes back as a ComFreeFormFeatureElement interface.
        /// </summary>
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual ComFreeFormFeatureElement Add([In, MarshalAs(UnmanagedType.IDispatch)] object GO, [In] EspritConstants.espFreeFormElementType FreeFormElementType);
        
        /// <summary>
        /// Removes a single element at Index. Whether indexing starts at zero or one is decided
        /// natively.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Remove([In] int Index);
        
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void RemoveAll();
        
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM and flag 1 is FRestricted. The custom marshaler wraps the
        /// native IEnumVARIANT in an IEnumerator, which lets foreach work through IEnumerable.
        /// </summary>
        [TypeLibFunc((short)0x1)]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public extern virtual System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Unlike Add, this takes an element that already exists and returns nothing.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void AddFreeFormFeatureElement([In, MarshalAs(UnmanagedType.Interface)] EspritFeatures.ComFreeFormFeatureElement pIComFeatureElement);
        
        /// <summary>
        /// This explicit implementation lets calls through an IClone reference bind to their own
        /// stub.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern object EspritConstants.IClone.Clone();
        
        /// <summary>
        /// These follow the standard IPersistStream contract: GetClassID, Load, Save and
        /// GetSizeMax.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetClassID(out Guid pClassID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void IsDirty();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        
        /// <summary>
        /// Any nonzero fClearDirty asks the object to reset its dirty state after saving.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        
        /// <summary>
        /// Output is drawn into the supplied IDisplayOutput sink.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Plot([MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IPlot0000);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Box2D([In, MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0000, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Box3D([In, MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0001, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool InBox([In, MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0002, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt, [In] bool Completely);
        
        /// <summary>
        /// MASK128 is passed by reference In/Out and is updated in place.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Mask([In, MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.GraphicObjectMasks pMasks, [In, Out] ref EspritGraphicsIO.MASK128 pMask);
        
        /// <summary>
        /// The result arrives as a System.Array of DIGITIZEITEM records.
        /// </summary>
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(EspritGraphicsIO.DIGITIZEITEM))]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual System.Array DigitizeAllPoints([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pIMatrix, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine pILine, [In] double MaxDistance);
        
        /// <summary>
        /// The candidate child must be passed as a COM-visible IDispatch object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool HasThisChild([In, MarshalAs(UnmanagedType.IDispatch)] object pChild);
    }
}
