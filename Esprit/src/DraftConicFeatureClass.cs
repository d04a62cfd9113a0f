/*
 * Wraps a COM object that implements several graphic-object interfaces and also an indexed
 * collection. Add and Insert take ComFeatureElement objects, Remove takes an int index, and
 * GetEnumerator lets foreach walk the contents. GetElement and SetElement move the element data as
 * a native array of 15 doubles. The same element methods are also declared explicitly for
 * IGraphicObject, IFeature and IUnknownElement, so the stub that runs depends on the interface the
 * caller holds, though every call reaches the same COM object.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EspritConstants;
using EspritFeatures;

namespace Esprit
{

    
    
    [Guid("4DAF963E-83F9-4BFE-961F-773D75C36939")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public partial class DraftConicFeatureClass : IDraftConicFeature, DraftConicFeature, IGraphicObject, IFeature, IUnknownElement, IEnumerable
    {
        
        
        /// <summary>
        /// The caller allocates the double array, and because it is marked [Out], the marshaler
        /// copies the native values back into it after the call; SizeConst fixes the native buffer
        /// at 15 doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610743820)]
        [TypeLibFunc(64)]
        public virtual extern void GetElement([Out] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);

        
        
        /// <summary>
        /// Marked [In] only, so the doubles are copied to the native side and nothing is copied
        /// back into the caller's array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610743821)]
        [TypeLibFunc(64)]
        public virtual extern void SetElement([In] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(25)]
        public virtual extern void FireProgrammableEvent();

        
        
        /// <summary>
        /// The element is passed as a ComFeatureElement interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(201)]
public virtual extern void Add([MarshalAs(UnmanagedType.Interface)] [In] ComFeatureElement pIComFeatureElement);

        
        
        /// <summary>
        /// Takes a plain int index, unlike DraftConicFeaturesClass.Remove, which takes a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(203)]
public virtual extern void Remove([In] int Index);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(204)]
        public virtual extern void RemoveAll();

        
        
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM and TypeLibFunc(1) is FRestricted; the custom marshaler
        /// adapts the COM IEnumVARIANT into an IEnumerator, which is what lets foreach run over
        /// this class through IEnumerable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-4)]
        [TypeLibFunc(1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d" +
            "50a3a"
)]
        public virtual extern IEnumerator GetEnumerator();

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(205)]
public virtual extern void Insert([In] int InsertBeforeIndex, [MarshalAs(UnmanagedType.Interface)] [In] ComFeatureElement pIComFeatureElement);

        
        
        /// <summary>
        /// The enum argument is passed as its underlying integer value, and the Point result comes
        /// back as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(251)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern Point Extremity([In] espExtremityType ExtModif);

        
        
        /// <summary>
        /// This is an explicit implementation: it runs only when the object is used through an
        /// IGraphicObject reference, while a call on DraftConicFeatureClass itself reaches the
        /// public GetElement.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(64)]
        extern void IGraphicObject.GetElement([Out] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(64)]
        extern void IGraphicObject.SetElement([In] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        extern void IGraphicObject.FireProgrammableEvent();

        
        
        /// <summary>
        /// The same routing applies for IFeature: these three stubs answer only calls made through
        /// that interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(64)]
        extern void IFeature.GetElement([Out] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(64)]
        extern void IFeature.SetElement([In] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        extern void IFeature.FireProgrammableEvent();

        
        
        /// <summary>
        /// The same applies for IUnknownElement, the last of the three interfaces that repeat the
        /// element methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(64)]
        extern void IUnknownElement.GetElement([Out] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(64)]
        extern void IUnknownElement.SetElement([In] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        extern void IUnknownElement.FireProgrammableEvent();
    }
}
