/*
 * Declares a COM-imported feature element. Every member is an extern InternalCall stub, so the
 * runtime forwards each call to the native object created from the class's Guid, and no logic runs
 * in managed code. Through its interfaces the element supports cloning, length measurement,
 * geometric manipulation, display, digitizing, child lookup and IPersistStream persistence. The
 * _IOnModifyEvent source interface is exposed as .NET events. Because ClassInterface is None,
 * callers reach members only through the listed interfaces, and FCanCreate allows the class to be
 * created directly.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace EspritFeatures
{
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0, Culture=neutral, PublicKeyToken=null\0\0")]
    [Guid("A97A586D-5FE4-4D80-9950-0F357D4B61D3")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public partial class ComFeatureElementClass : IComFeatureElement, ComFeatureElement, _IOnModifyEvent_Event, EspritConstants.IClone, EspritGeometryBase.IManipulation, EspritGraphicsIO.IDisplay, EspritGraphicsIO.IDigitize, EspritGeometryBase.IRelationship, IPersistStream
    {
        /// <summary>
        /// Late-bound callers reach this through dispatch id 13. The copy comes back as an
        /// IDispatch pointer wrapped in an object, so callers must cast it to the interface they
        /// need.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object Clone();
        
        /// <summary>
        /// The length is computed entirely by the native element and returned as a double.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual double GetElementLength();
        
        /// <summary>
        /// Flag 64 is FHidden. This member and the three that follow it are hidden from
        /// type-library browsers but can still be called through their DispIds.
        /// </summary>
        [TypeLibFunc((short)64)]
        [DispId(1610743816)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SetBeforeModify();
        
        [TypeLibFunc((short)64)]
        [DispId(1610743817)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SetModified();
        
        /// <summary>
        /// The value is marshaled as a VARIANT, so any boxed value is accepted. The native side
        /// decides which types are valid for the reserved property chosen by eType.
        /// </summary>
        [TypeLibFunc((short)64)]
        [DispId(1610743818)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void PutPropertyValue([In] EspritProperties.espReservedCustomPropertyType eType, [In, MarshalAs(UnmanagedType.Struct)] object v);
        
        /// <summary>
        /// The VARIANT result is unwrapped into an object, so callers must cast it to the type
        /// stored for that property.
        /// </summary>
        [TypeLibFunc((short)64)]
        [DispId(1610743819)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object GetPropertyValue([In] EspritProperties.espReservedCustomPropertyType eType);
        
        /// <summary>
        /// This is an explicit implementation, so a call through an IClone reference binds to its
        /// own stub instead of the public Clone.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritConstants.IClone.Clone();
        
        /// <summary>
        /// IManipulation also declares Clone. This separate explicit stub fills that interface's
        /// slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.IManipulation.Clone();
        
        /// <summary>
        /// Each manipulation method below returns its result as IDispatch. Callers must not assume
        /// the returned object is the same instance as the receiver.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object ManipulateByMatrix([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object SymmetryByPoint([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Point, [In] bool Copy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object SymmetryByLine([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] bool Copy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object Mirror([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object ProjectZ([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object ProjectW([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object Rotate([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] double Angle, [In] bool fCopy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object Translate([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector Vector, [In] bool Copy);
        
        /// <summary>
        /// Factor is one uniform scale applied about CenterPoint.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object Scale([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double Factor, [In] bool Copy);
        
        /// <summary>
        /// Takes separate factors per axis and, unlike the methods above, has no Copy argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object ScaleXYZ([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double FactorX, [In] double FactorY, [In] double FactorZ);
        
        /// <summary>
        /// These IPersistStream members follow the standard COM contract. GetClassID reports the
        /// class id a loader needs to recreate the object. Load reads state from the stream. Save
        /// writes state to it. GetSizeMax reports an upper bound on the bytes Save needs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetClassID(out Guid pClassID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void IsDirty();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        
        /// <summary>
        /// fClearDirty is a COM BOOL passed as int, where any nonzero value asks the object to
        /// reset its dirty state after saving.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        
        /// <summary>
        /// Drawing output goes to the supplied IDisplayOutput sink rather than being returned.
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
        /// pMask is passed by reference as In/Out, so the native side reads and overwrites the
        /// caller's MASK128 in place. Callers must therefore pass a variable, not a temporary.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Mask([In, MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.GraphicObjectMasks pMasks, [In, Out] ref EspritGraphicsIO.MASK128 pMask);
        
        /// <summary>
        /// The native SAFEARRAY of VT_RECORD arrives as a System.Array whose elements are
        /// DIGITIZEITEM structs. Callers cast each element, and the array length depends on how
        /// many points the native side reports.
        /// </summary>
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(EspritGraphicsIO.DIGITIZEITEM))]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual System.Array DigitizeAllPoints([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pIMatrix, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine pILine, [In] double MaxDistance);
        
        /// <summary>
        /// The candidate is passed as an IDispatch pointer, so it must be a COM-visible object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool HasThisChild([In, MarshalAs(UnmanagedType.IDispatch)] object pChild);
    }
}
