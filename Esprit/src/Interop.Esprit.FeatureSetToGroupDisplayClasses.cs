#pragma warning disable 1591

namespace Esprit
{
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("558C558B-68F9-4151-9E41-119E1F43C89E")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComImport()]
    public partial class FeatureSetClass : IFeatureSet, FeatureSet
    {
        
        /// <summary>
        /// Fills the caller's array from the COM object. The parameter is [Out] with SizeConst=15,
        /// so allocate a 15-element double array before the call and read it afterward; the native
        /// side writes into it rather than reading it. FHidden only keeps the member out of
        /// type-library browsers, and C# can still call it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743820)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// Counterpart of GetElement: the [In] array is sent as 15 doubles, so pass exactly that
        /// many. A caller can read the values with GetElement, change some, and send them back here
        /// in one call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743821)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        /// <summary>
        /// Takes no arguments and returns nothing, so what it triggers is decided entirely by the
        /// COM object. DISPID 25 is used for this method on each graphic class in this file, so
        /// late-bound callers reach it by the same id on every one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        public virtual extern void FireProgrammableEvent();

        /// <summary>
        /// The argument is marshaled as a plain interface pointer, so it must implement
        /// IGraphicObject; GraphicObjectClass and FreeFormFeatureClass both do. Nothing is
        /// returned, so the call gives no handle or position for the added item.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(106)]
        public virtual extern void Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IGraphicObject pIGraphicObject);

        /// <summary>
        /// Accepts only a numeric position, unlike the VARIANT-based Remove on the collection
        /// classes. The valid range and index base are up to the server, and an out-of-range value
        /// fails there and comes back as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(107)]
        public virtual extern void Remove([System.Runtime.InteropServices.InAttribute()] int Index);
    }
    
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("F4AB23DA-3B86-4094-93E1-456EC52A3938")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComImport()]
    public partial class FeatureSetsClass : IFeatureSets, FeatureSets, System.Collections.IEnumerable
    {
        
        /// <summary>
        /// FeatureType is an optional VARIANT. When a C# caller omits it, Type.Missing is passed
        /// and COM sees the parameter as not supplied. The new set comes back through the
        /// FeatureSet interface, which FeatureSetClass also implements.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern FeatureSet Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object FeatureType);

        /// <summary>
        /// Index is passed as a VARIANT, so an int, a string or another convertible value can be
        /// handed over. How that value is interpreted is decided on the server side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void Remove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);

        /// <summary>
        /// DISPID -4 is the standard DISPID_NEWENUM. The custom marshaler wraps the IEnumVARIANT
        /// the server returns in a .NET IEnumerator, and that is what lets foreach walk the
        /// collection. FRestricted hides it from scripting clients, not from C#.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
    
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("346103F5-7684-433F-B695-E1EF19C232F9")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComImport()]
    public partial class FreeFormFeatureClass : IFreeFormFeature, FreeFormFeature, IGraphicObject, IFeature, IUnknownElement, System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Same 15-double [Out] contract and the same DISPID as GetElement on FeatureSetClass and
        /// GraphicObjectClass. A late-bound caller reaches this public entry, while the explicit
        /// versions further down serve calls made through IGraphicObject, IFeature or
        /// IUnknownElement references.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743820)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        /// <summary>
        /// Sends 15 doubles back to the feature. It has the same shape as the other SetElement
        /// declarations, so one array layout works across every class here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743821)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        /// <summary>
        /// The public DISPID 25 entry. The three explicit FireProgrammableEvent implementations
        /// below map the same call for each additional interface this class implements.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        public virtual extern void FireProgrammableEvent();
        
        /// <summary>
        /// GO is marshaled as IDispatch, so it must be a COM-visible object that exposes IDispatch,
        /// not just IUnknown. FreeFormFeatureElementType tells the server which kind of element to
        /// make of it. The result is a ComFreeFormFeatureElement from the EspritFeatures namespace,
        /// not an Esprit type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern EspritFeatures.ComFreeFormFeatureElement Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object GO, [System.Runtime.InteropServices.InAttribute()] EspritConstants.espFreeFormElementType FreeFormFeatureElementType);

        /// <summary>
        /// Uses DISPID 203, not the 107 that FeatureSetClass gives its Remove. Dispatch ids belong
        /// to each class's own interface even when method names match, so late-bound code must not
        /// reuse ids across classes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        public virtual extern void Remove([System.Runtime.InteropServices.InAttribute()] int Index);

        /// <summary>
        /// Takes no index and removes the feature's elements in a single call under DISPID 204,
        /// instead of the caller looping over Remove.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(204)]
        public virtual extern void RemoveAll();
        
        /// <summary>
        /// Same DISPID_NEWENUM enumerator as on the feature-set collection. foreach over a
        /// FreeFormFeatureClass walks its elements through the custom marshaler.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Explicit implementation, so a call through an IGraphicObject reference reaches that
        /// interface's own slot. It carries no DispId attribute and keeps the same 15-value [Out]
        /// array contract.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        extern void IGraphicObject.GetElement([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        /// <summary>
        /// IGraphicObject's slot for writing the 15 doubles. Because it is explicit, it is only
        /// reachable after casting the object to IGraphicObject.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        extern void IGraphicObject.SetElement([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        /// <summary>
        /// Maps IGraphicObject's no-argument event trigger. Unlike the public version, it has no
        /// DispId attribute on this class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IGraphicObject.FireProgrammableEvent();

        /// <summary>
        /// The same read operation, exposed for callers holding the object as an IFeature. Each
        /// interface needs its own declaration because the class implements several interfaces that
        /// share this signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        extern void IFeature.GetElement([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        /// <summary>
        /// IFeature's write slot, with the same fixed length of 15 as every other SetElement in
        /// this file.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        extern void IFeature.SetElement([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        /// <summary>
        /// IFeature's version of the trigger. It is needed so the class fully implements IFeature
        /// alongside IGraphicObject.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IFeature.FireProgrammableEvent();

        /// <summary>
        /// IUnknownElement's read slot. With this, all three extra interfaces on
        /// FreeFormFeatureClass map GetElement explicitly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        extern void IUnknownElement.GetElement([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        /// <summary>
        /// IUnknownElement's write slot, completing the explicit SetElement mappings for the three
        /// extra interfaces.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        extern void IUnknownElement.SetElement([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        /// <summary>
        /// Last of the explicit FireProgrammableEvent mappings. Each one takes no arguments and
        /// returns nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IUnknownElement.FireProgrammableEvent();
    }
    
    /// <summary>
    /// A creatable collection of free-form features. Its Add takes no arguments, while Remove and
    /// enumeration follow the same VARIANT-index and DISPID -4 pattern as FeatureSetsClass.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("06F537AA-ECD9-43FE-AC31-ED7C1BB82657")]
    [System.Runtime.InteropServices.ComImport()]
    public class FreeFormFeaturesClass : IFreeFormFeatures, FreeFormFeatures, System.Collections.IEnumerable
    {
        
        /// <summary>
        /// With no parameters, every setting of the new feature comes from the server. The result
        /// is returned as a FreeFormFeature interface pointer, which FreeFormFeatureClass
        /// implements.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern FreeFormFeature Add();
        
        /// <summary>
        /// Index travels as a VARIANT, as in FeatureSetsClass, so the caller is not limited to an
        /// int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void Remove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Gives foreach access to the features through the IEnumVARIANT-to-IEnumerator marshaler
        /// under DISPID_NEWENUM.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("BBFB8B53-42C7-4A20-AA03-862FF85D0F4E")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComImport()]
    public partial class GraphicObjectClass : IGraphicObject, GraphicObject
    {
        
        /// <summary>
        /// The plain graphic object's read of 15 doubles. It uses the same DISPID and [Out] array
        /// contract as on the feature classes, so code written against IGraphicObject works for all
        /// of them.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743820)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// Writes the 15 doubles back. Allocate the array at that length, because SizeConst fixes
        /// the marshaled count.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743821)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        /// <summary>
        /// DISPID 25 again, matching the other graphic classes, with no arguments and no result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        public virtual extern void FireProgrammableEvent();
    }

    /// <summary>
    /// A creatable, enumerable class whose only declared member is its enumerator.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("C1CEADA4-41F3-41F1-8110-83F8A431A569")]
    [System.Runtime.InteropServices.ComImport()]
    public class GraphicsArrayClass : IGraphicsArray, GraphicsArray, System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Unlike the other enumerators in this file, this one is not marked FRestricted, so
        /// scripting clients can see it as well. The custom marshaler still provides the .NET
        /// IEnumerator.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("EFA85391-384A-412C-A5FA-C58DBBF7EB9E")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ComSourceInterfaces("Esprit._IGraphicEvents\0\0")]
    public partial class GraphicsCollectionClass : IGraphicsCollection, GraphicsCollection, _IGraphicEvents_Event, System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Enumerates the graphics collection through DISPID_NEWENUM. This class also names
        /// _IGraphicEvents as its COM event source, so its events surface through
        /// _IGraphicEvents_Event.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// pIComGeoBase is marshaled as IUnknown, so any COM object can be passed without
        /// IDispatch. The server returns the IGraphicObject it now holds for that object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IGraphicObject Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIComGeoBase);

        /// <summary>
        /// Removes by int position only; no key or object form is declared on this class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void Remove([System.Runtime.InteropServices.InAttribute()] int Index);
        
        /// <summary>
        /// Geos goes in as a VARIANT by reference, with [In] limiting marshaling to the inbound
        /// direction. The result is a SAFEARRAY of IDispatch pointers typed as IGraphicObject and
        /// arrives as System.Array, so cast each element before use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(IGraphicObject))]
        public virtual extern System.Array AddElements([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Geos);
        
        /// <summary>
        /// Given an IUnknown, returns the IGraphicObject the collection has for it. FHidden only
        /// removes it from browsers and does not restrict callers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743815)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IGraphicObject FindComObject([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pUnk);
        
        /// <summary>
        /// Looks up by both an espGraphicObjectType and a string key, with the key marshaled as a
        /// BSTR. Both values are passed to the server together on every call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IGraphicObject ItemByLookup([System.Runtime.InteropServices.InAttribute()] EspritConstants.espGraphicObjectType goType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key);
    }

    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("F5F46822-4B76-4D09-AC61-342BC66EE734")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ComSourceInterfaces("Esprit._IGUIEvents\0\0")]
    public partial class GUIClass : IGUI, GUI, _IGUIEvents_Event
    {
        
        /// <summary>
        /// Opens the tool editor for Tool, which must expose IDispatch. The espGuiReturnVal result
        /// reports how the dialog ended, so check it before using edited values. GUIClass also
        /// raises _IGUIEvents through _IGUIEvents_Event.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern EspritConstants.espGuiReturnVal EditTool([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Tool);
        
        /// <summary>
        /// Same pattern as EditTool for a technology object: an IDispatch argument in, an
        /// espGuiReturnVal result out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern EspritConstants.espGuiReturnVal EditTechnology([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Tech);
        
        /// <summary>
        /// Takes no arguments, because the machine setup is not passed in. Only the espGuiReturnVal
        /// result tells the caller what happened.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern EspritConstants.espGuiReturnVal EditMachineSetup();
        
        /// <summary>
        /// ResetCL is a bool, which COM interop marshals as VARIANT_BOOL by default. The method
        /// returns nothing, so any outcome has to be observed elsewhere.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern void NCCode([System.Runtime.InteropServices.InAttribute()] bool ResetCL);
        
        /// <summary>
        /// The chosen path comes back in FileName as a BSTR, and the espFileOpenRetVal result says
        /// how the open ended. Read FileName only after checking that result. MergeOption and
        /// FileType are optional VARIANTs that can be omitted.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern EspritConstants.espFileOpenRetVal OpenFile([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object MergeOption, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object FileType);
        
        /// <summary>
        /// WorkCoordinate is passed as an interface pointer, not as IDispatch, so it must be an
        /// object implementing that interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern EspritConstants.espGuiReturnVal EditWorkCoordinate([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] WorkCoordinate WorkCoordinate);

        /// <summary>
        /// Takes a turret index and a station index in that order. Their valid ranges are decided
        /// by the server.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void EditStation([System.Runtime.InteropServices.InAttribute()] int turretIndex, [System.Runtime.InteropServices.InAttribute()] int stationIndex);

        /// <summary>
        /// Takes just the turret index, the first of the two values EditStation uses.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void EditTurret([System.Runtime.InteropServices.InAttribute()] int turretIndex);
        
        /// <summary>
        /// Same ResetCL flag as NCCode but under DISPID 9, so the two are separate entry points.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void NCCodeAdvanced([System.Runtime.InteropServices.InAttribute()] bool ResetCL);
        
        /// <summary>
        /// Takes no arguments and returns nothing, under DISPID 10.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern void NCCodeSettings();
    }
    
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("8F085CF6-16F1-4E76-BB9D-F832EAF57055")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ComSourceInterfaces("Esprit._IGroupEvents\0\0")]
    public partial class GroupClass : IGroup, Group, _IGroupEvents_Event
    {
        
        /// <summary>
        /// Item is a VARIANT, so any value the server accepts can be added. DigitizeInformation is
        /// optional and is sent as not supplied when omitted. GroupClass raises _IGroupEvents
        /// through _IGroupEvents_Event.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern void Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Item, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object DigitizeInformation);

        /// <summary>
        /// vIndex is a VARIANT, as in the collection classes, rather than an int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern void Remove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vIndex);
        
        /// <summary>
        /// Takes no arguments under DISPID 3. It is a separate entry from DeleteAll, which uses
        /// DISPID 5.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void Clear();

        /// <summary>
        /// A distinct call from Clear, with its own DISPID. Keep the two apart when choosing which
        /// one to call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern void DeleteAll();
        
        /// <summary>
        /// Item must expose IDispatch. The int result is the position the server reports for it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern int IndexOf([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Item);
        
        /// <summary>
        /// Item is marshaled as IDispatch, and the bool result comes back as a VARIANT_BOOL
        /// converted by interop.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern bool Contains([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Item);
    }
    
    /// <summary>
    /// A creatable class whose single declared member is Reset. It names no event source.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("289AC8A9-A02F-48A4-8287-06A5AFD9FCF5")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComImport()]
    public class GroupDisplayClass : IGroupDisplay, GroupDisplay
    {
        
        /// <summary>
        /// Takes no arguments and returns nothing, under DISPID 6.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void Reset();
    }
}
