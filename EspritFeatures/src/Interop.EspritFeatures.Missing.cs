/*
 * Declares the COM interop types for the feature library: coclass interfaces that pair a default
 * interface with, for five of them, the OnBeforeModify and OnModify events, so `new ComBridge()`
 * and similar calls create the class named in CoClass. The event interface ties those two events
 * to the provider class through ComEventInterface. The partial classes declare the events extern,
 * so the runtime supplies their accessors. The provider's finalizer unadvises the sinks still
 * attached and releases the connection point. ComFeatureClass is a coclass whose extern members
 * forward each call, by DispId, to the native object.
 */
namespace EspritFeatures
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    // Declarations of this type library that the other files use and that were not written out:
    // the coclass interfaces (each over its default interface, with the events of
    // _IOnModifyEvent where its class has them, naming its class), the event interface, the
    // events of the classes, the teardown of the event provider and the class of ComFeature,
    // whose Guid no file gives.

    [ComImport, Guid("94F6E34B-DD10-4EA2-8C92-4BE4720AF98B"), CoClass(typeof(ComBridgeClass))]
    public interface ComBridge : IComBridge, _IOnModifyEvent_Event { }

    [ComImport, Guid("B1238699-ED9D-4DE2-987A-247DA735EC7F"), CoClass(typeof(ComBridgesClass))]
    public interface ComBridges : IComBridges, _IOnModifyEvent_Event { }

    [ComImport, Guid("99A07547-FA34-419C-8599-7BB723674939"), CoClass(typeof(ComFeatureElementClass))]
    public interface ComFeatureElement : IComFeatureElement, _IOnModifyEvent_Event { }

    [ComImport, Guid("36C8BF31-A736-4748-82D6-D583253A7D7E"), CoClass(typeof(ComFreeFormFeatureClass))]
    public interface ComFreeFormFeature : IComFreeFormFeature, _IOnModifyEvent_Event { }

    [ComImport, Guid("98173523-A8D6-4F15-BD95-F99CA3FB0182"), CoClass(typeof(ComFreeFormFeatureElementClass))]
    public interface ComFreeFormFeatureElement : IComFreeFormFeatureElement, _IOnModifyEvent_Event { }

    /// <summary>
    /// ComGeoList and the three interfaces after it do not derive from _IOnModifyEvent_Event, so
    /// modify events cannot be subscribed through them.
    /// </summary>
    [ComImport, Guid("D31E8F39-45C0-494F-9CAC-4D094744ACAE"), CoClass(typeof(ComGeoListClass))]
    public interface ComGeoList : IComGeoList { }

    [ComImport, Guid("C6F6055B-2403-4206-88C5-79ED2F586E0F"), CoClass(typeof(FeatureUtilityClass))]
    public interface FeatureUtility : IFeatureUtility { }

    [ComImport, Guid("8083B402-9327-46DF-B738-60C330539204"), CoClass(typeof(RuledFeatureUtilityClass))]
    public interface RuledFeatureUtility : IRuledFeatureUtility { }

    [ComImport, Guid("8574B468-E01E-488A-9283-60871F26A0BD"), CoClass(typeof(ComFeatureClass))]
    public interface ComFeature : IComFeature { }

    /// <summary>
    /// The runtime routes add and remove of these events to the provider named here, which advises
    /// a sink on the native object's connection point; the source interface lives in the geometry
    /// base library.
    /// </summary>
    [ComEventInterface(typeof(EspritGeometryBase._IOnModifyEvent), typeof(_IOnModifyEvent_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IOnModifyEvent_Event
    {
        event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComBridgeClass
    {
        /// <summary>
        /// Declared extern so the runtime supplies the add and remove accessors; each class below
        /// repeats the same pair.
        /// </summary>
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComBridgesClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComFeatureElementClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComFreeFormFeatureClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComFreeFormFeatureElementClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    internal sealed partial class _IOnModifyEvent_EventProvider
    {
        /// <summary>
        /// Runs on the finalizer thread, so sinks the caller never removed are still unadvised
        /// before the provider is collected.
        /// </summary>
        ~_IOnModifyEvent_EventProvider() { RemoveAllEventSinks(); }

        /// <summary>
        /// Unadvises every sink still attached and releases the connection point. An error from a
        /// host already gone is ignored, as the provider is being torn down.
        /// </summary>
        private void RemoveAllEventSinks()
        {
            // Teardown runs under the provider's own monitor; a foreach over the sink list would
            // throw if the list changed during the loop.
            lock (this)
            {
                try
                {
                    // A null connection point means nothing is left to release, either because no
                    // sink was advised or because teardown already ran.
                    if (m_ConnectionPoint != null)
                    {
                        // Each cookie identifies one advise; unadvising it keeps the native object
                        // from calling into a sink helper after teardown.
                        foreach (_IOnModifyEvent_SinkHelper sink in m_aEventSinkHelpers)
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                        // Releases the runtime wrapper's reference to the connection point once
                        // all of its sinks are gone.
                        Marshal.ReleaseComObject(m_ConnectionPoint);
                    }
                }
                catch (Exception)
                {
                }
                // These lines sit outside the try, so the fields are cleared even when an Unadvise
                // throws, and a second call finds null and does nothing.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    /// <summary>
    /// Every member is extern and bound by DispId, so the DispIds and signatures must match the
    /// type library for each call to reach the native object.
    /// </summary>
    [ComImport, Guid("6024AA3C-46F6-4878-9910-DA68664D9289"), ClassInterface((short) 0), TypeLibType((short) 2)]
    public class ComFeatureClass : IComFeature, ComFeature
    {
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern object Clone();
        /// <summary>
        /// FHidden only hides these members in type library browsers; they stay callable from
        /// managed code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000B), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetBeforeModify();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000C), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetModified();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000D), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void PutPropertyValue([In] EspritProperties.espReservedCustomPropertyType eType, [In, MarshalAs(UnmanagedType.Struct)] object v);
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000E), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern object GetPropertyValue([In] EspritProperties.espReservedCustomPropertyType eType);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] ComFeatureElement pIComFeatureElement);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern void Remove([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void RemoveAll();
        /// <summary>
        /// DispId -4 is the standard COM new-enum id; the custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, so foreach works over the feature's elements.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Insert places the element before the given index, while Remove takes the index of the
        /// element to drop.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern void Insert([In] int InsertBeforeIndex, [In, MarshalAs(UnmanagedType.Interface)] ComFeatureElement pIComFeatureElement);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(250)]
        public virtual extern void FixTangencies();
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(251)]
        public virtual extern EspritGeometryBase.IComPoint ExtremityPoint([In] EspritGeometryBase.geoExtremityType ExtModif);
        /// <summary>
        /// SnapPoint takes a geoSnapType, even though its parameter has the same name, ExtModif, as
        /// the one in ExtremityPoint.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(252)]
        public virtual extern EspritGeometryBase.IComPoint SnapPoint([In] EspritGeometryBase.geoSnapType ExtModif);
    }
}
