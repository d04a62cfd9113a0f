/*
 * Declares managed bindings for COM objects that hold named, typed custom properties, property
 * lists and list items, plus the plumbing that routes OnValueChanged notifications from a COM
 * connection point into .NET delegates. Calls on the ComImport classes go straight to the COM
 * object through the declared dispatch ids and marshaling. Subscribing a handler goes through the
 * event provider, which finds the connection point on the source object, advises one sink helper
 * per handler and keeps the sinks in a list under a lock. The sink helper is the object COM calls
 * back, and it forwards each notification to the delegate it holds.
 */
namespace EspritProperties {
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Callback object handed to IConnectionPoint.Advise; ClassInterfaceType.None means COM sees
    /// only the implemented event interface, not a generated class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IAttributeDataEvents_SinkHelper : _IAttributeDataEvents {
        /// <summary>
        /// Set by the event provider right after Advise; remove matches on it with Equals, so this
        /// delegate is what identifies the subscription a sink belongs to.
        /// </summary>
        public _IAttributeDataEvents_OnValueChangedEventHandler m_OnValueChangedDelegate;
        /// <summary>
        /// Cookie returned by Advise; Unadvise needs this exact value to detach this sink, and it
        /// stays 0 until Advise returns.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Called from the COM side on each change; the null check covers a notification arriving
        /// between Advise and the delegate assignment in the add accessor, while the delegate is
        /// still null.
        /// </summary>
        public void OnValueChanged(CustomProperty a) {
            if ((this.m_OnValueChangedDelegate != null)) {
                this.m_OnValueChangedDelegate(a);
            }
        }
        
        internal _IAttributeDataEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OnValueChangedDelegate = null;
        }
    }
    
    internal sealed partial class _IAttributeDataEvents_EventProvider : _IAttributeDataEvents_Event, System.IDisposable {
        /// <summary>
        /// Source object cast in the constructor; Init queries it again each time the connection
        /// has been released.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink helper per added handler, in add order; null before the first add and again
        /// after the last handler is removed.
        /// </summary>
        System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not connected: add calls Init when it is null, and remove sets it back to
        /// null after releasing it.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Asks the container for the connection point of the outgoing interface with this IID; a
        /// failing HRESULT surfaces as an exception before any field is set.
        /// </summary>
        void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            System.Guid g = new System.Guid("c0fae251-767d-45b2-98b7-bf3d4ede640c");
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pCP));
            // A fresh list each time, which is consistent because Init only runs while the
            // connection point, and so the list, is null.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        public event _IAttributeDataEvents_OnValueChangedEventHandler OnValueChanged {
            add {
                // Locking on the provider keeps add and remove from interleaving, so the list, the
                // cookies and the connection point always change together.
                lock(this) {
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    // Each add gets its own sink and cookie, even for a handler already
                    // subscribed; adding the same delegate twice makes it run twice per change,
                    // and each remove detaches only one of them.
                    _IAttributeDataEvents_SinkHelper _eventSinkHelper = new _IAttributeDataEvents_SinkHelper();
                    int cookie = 0;
                    // Advise registers the sink before it is listed; if Advise throws, the sink is
                    // not added to the list, though the connection point stays set.
                    this.m_ConnectionPoint.Advise(_eventSinkHelper, out cookie);
                    _eventSinkHelper.m_dwCookie = cookie;
                    _eventSinkHelper.m_OnValueChangedDelegate = value;
                    this.m_aEventSinkHelpers.Add(_eventSinkHelper);
                }
            }
            remove {
                lock(this) {
                    // Removing before any add, or after the last handler left, finds a null list
                    // and does nothing.
                    if ((this.m_aEventSinkHelpers != null)) {
                        // cnt is read before any removal, so cnt == 1 below means the sink being
                        // removed is the only one left.
                        int cnt = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if ((0 < cnt)) {
                            // Walks from the front and stops at the first sink whose delegate
                            // equals value; a handler that was never added leaves everything
                            // unchanged.
                            do {
                                _IAttributeDataEvents_SinkHelper _eventSinkHelper = ((_IAttributeDataEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                if (((_eventSinkHelper.m_OnValueChangedDelegate != null) 
                                            && _eventSinkHelper.m_OnValueChangedDelegate.Equals(value))) {
                                    // The sink leaves the list before Unadvise, so if Unadvise
                                    // throws the list no longer holds it.
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(_eventSinkHelper.m_dwCookie);
                                    // Example: with two handlers, removing one sees cnt 2 and
                                    // keeps the connection; removing the other sees cnt 1,
                                    // releases the connection point and nulls both fields, so a
                                    // later add runs Init again.
                                    if ((cnt == 1)) {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < cnt));
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// The cast throws InvalidCastException unless container implements
        /// IConnectionPointContainer; no connection is made until the first handler is added.
        /// </summary>
        public _IAttributeDataEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Hands teardown of the sinks to RemoveAllEventSinks, then tells the runtime not to
        /// finalize this object.
        /// </summary>
        public void Dispose() {
            this.RemoveAllEventSinks();
            System.GC.SuppressFinalize(this);
        }
    }
    
    [Guid("FA7E2825-59E1-4952-924E-40F70F7D93BF"), ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public partial class CustomPropertiesClass : ICustomProperties, CustomProperties, EspritConstants.IClone, ICopy, System.Collections.IEnumerable {
        
        /// <summary>
        /// Every member of this ComImport class is extern and dispatched to the COM object; dispid
        /// -4 is DISPID_NEWENUM, and the custom marshaler wraps the returned IEnumVARIANT as an
        /// IEnumerator so foreach works over the collection.
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cust" +
            "omMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Value is optional and marshaled as a VARIANT, so any boxed value, or none, may be
        /// passed; the new property comes back as a CustomProperty interface.
        /// </summary>
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CustomProperty Add([In] [MarshalAs(UnmanagedType.BStr)] string Name, [In] [MarshalAs(UnmanagedType.BStr)] string Caption, [In] EspritConstants.espPropertyType Type, [In] [Optional()] [MarshalAs(UnmanagedType.Struct)] object Value);
        
        /// <summary>
        /// NameOrIndex is marshaled as a VARIANT, so a string or a number reaches the COM object
        /// with its type intact; how it is interpreted is up to that object.
        /// </summary>
        [DispId(4)]
        public virtual extern void Remove([In] [MarshalAs(UnmanagedType.Struct)] object NameOrIndex);
        
        [DispId(6)]
        public virtual extern void AddProperty([In] [MarshalAs(UnmanagedType.Interface)] CustomProperty Property);
        
        /// <summary>
        /// Like Add, but takes a CustomPropertyList to attach along with the optional VARIANT
        /// value.
        /// </summary>
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CustomProperty AddPropertyList([In] [MarshalAs(UnmanagedType.BStr)] string Name, [In] [MarshalAs(UnmanagedType.BStr)] string Caption, [In] [MarshalAs(UnmanagedType.Interface)] CustomPropertyList List, [In] [Optional()] [MarshalAs(UnmanagedType.Struct)] object Value);
        
        [DispId(1610743817)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ValueByNameDefault([In] [MarshalAs(UnmanagedType.BStr)] string Name, [In] [MarshalAs(UnmanagedType.Struct)] object vDefault);
        
        /// <summary>
        /// The ByEnumeration members address properties through an espReservedCustomPropertyType
        /// value instead of a name; NameByEnumeration and EnumerationByName convert between the two
        /// forms.
        /// </summary>
        [DispId(1610743819)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CustomProperty AddByEnumeration([In] EspritProperties.espReservedCustomPropertyType eType);
        
        [DispId(1610743820)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CustomProperty AssignByEnumeration([In] EspritProperties.espReservedCustomPropertyType eType, [In] [MarshalAs(UnmanagedType.Struct)] object Value);
        
        [DispId(1610743821)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CustomProperty ItemByEnumeration([In] EspritProperties.espReservedCustomPropertyType eType);
        
        [DispId(1610743822)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ValueByEnumeration([In] EspritProperties.espReservedCustomPropertyType eType);
        
        [DispId(1610743823)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ValueByEnumerationDefault([In] EspritProperties.espReservedCustomPropertyType eType, [In] [MarshalAs(UnmanagedType.Struct)] object vDefault);
        
        [DispId(1610743824)]
        public virtual extern void RemoveByEnumeration([In] EspritProperties.espReservedCustomPropertyType eType);
        
        [DispId(1610743825)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string NameByEnumeration([In] EspritProperties.espReservedCustomPropertyType eType);
        
        [DispId(1610743826)]
        public virtual extern EspritProperties.espReservedCustomPropertyType EnumerationByName([In] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// Returns a bare IDispatch object, so callers must cast it to the interface they need.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Clone();
        
        /// <summary>
        /// Flag 64 is TypeLibFuncFlags.FHidden; pDest travels as IUnknown, so any COM object can be
        /// passed.
        /// </summary>
        [TypeLibFunc(((short)(64)))]
        public virtual extern void CopyTo([MarshalAs(UnmanagedType.IUnknown)] object pDest);
    }
    
    [ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("EspritProperties._IAttributeDataEvents\0\0"), Guid("A4221D5D-43A7-43D4-97D6-3FFC008BBD8E"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public partial class CustomPropertyClass : ICustomProperty, CustomProperty, _IAttributeDataEvents_Event, EspritConstants.IClone, EspritProperties.IEnumerations, EspritProperties.ICustomPropertyUI {
        
        /// <summary>
        /// The class names _IAttributeDataEvents as its source interface in a null-separated list
        /// ended by a double null; Copy returns a typed CustomProperty, while Clone below returns
        /// IDispatch.
        /// </summary>
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CustomProperty Copy();
        
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Clone();
        
        /// <summary>
        /// ENUMPAIR is passed by ref, so it is marshaled as a pointer to the struct.
        /// </summary>
        public virtual extern void Add([In] ref EspritConstants.ENUMPAIR Enumeration);
        
        public virtual extern void Remove([In] [MarshalAs(UnmanagedType.Struct)] object Index);
        
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateControl([In] [MarshalAs(UnmanagedType.IDispatch)] object Container);
        
        /// <summary>
        /// Explicit implementation: ICustomPropertyUI.Copy is reachable only through that
        /// interface, apart from the public Copy above.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        extern CustomProperty EspritProperties.ICustomPropertyUI.Copy();
        
        public virtual extern void Update([In] [MarshalAs(UnmanagedType.IDispatch)] object Control);
    }
    
    /// <summary>
    /// COM-backed list of CustomPropertyListItem objects, enumerated through the same
    /// DISPID_NEWENUM marshaling as CustomPropertiesClass.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("80AA0E15-D210-4A76-A0BB-9F4863B81E45"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CustomPropertyListClass : ICustomPropertyList, CustomPropertyList, EspritConstants.IClone, System.Collections.IEnumerable {
        
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cust" +
            "omMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        [DispId(2)]
        public virtual extern void Add([In] [MarshalAs(UnmanagedType.Interface)] CustomPropertyListItem ListItem);
        
        /// <summary>
        /// Remove takes an int index while Contains and IndexOf take a VARIANT value, so removing
        /// by value needs IndexOf first.
        /// </summary>
        [DispId(3)]
        public virtual extern void Remove([In] int Index);
        
        [DispId(4)]
        public virtual extern void RemoveAll();
        
        [DispId(5)]
        public virtual extern bool Contains([In] [MarshalAs(UnmanagedType.Struct)] object Value);
        
        [DispId(6)]
        public virtual extern int IndexOf([In] [MarshalAs(UnmanagedType.Struct)] object Value);
        
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Clone();
    }
    
    [ClassInterface(ClassInterfaceType.None), Guid("288C0E02-CD5D-43A2-8EA9-27CD099F2DAC"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CustomPropertyListItemClass : ICustomPropertyListItem, CustomPropertyListItem, EspritConstants.IClone {
        
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Clone();
    }
    
    /// <summary>
    /// Flags 4288 combine TypeLibTypeFlags FDual, FNonExtensible and FDispatchable; the interface
    /// is matched to COM by this IID, not by its name.
    /// </summary>
    [ComImport(), Guid("67B44606-5071-48A5-BA5C-021F4FFC8D3D"), TypeLibType(((short)(4288)))]
    public interface IAttributeDataSource {
        
        [DispId(1)]
        void Connect([In] [MarshalAs(UnmanagedType.Interface)] CustomProperty Property);
        
        [DispId(2)]
        void Disconnect();
        
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetDefault([In] [MarshalAs(UnmanagedType.Interface)] CustomProperty Property);
        
        /// <summary>
        /// Value arrives as a VARIANT of any type; the bool result is marshaled as a VARIANT_BOOL
        /// under COM interop defaults.
        /// </summary>
        [DispId(4)]
        bool IsValid([In] [MarshalAs(UnmanagedType.Interface)] CustomProperty Property, [In] [MarshalAs(UnmanagedType.Struct)] object Value);
    }
    
    /// <summary>
    /// A COM interface that extends another must repeat the base members first, in order, so its
    /// vtable slots line up with the unmanaged layout.
    /// </summary>
    [ComImport(), Guid("3CD1129A-554D-4050-A0BE-BD5798B489FA"), TypeLibType(((short)(4288)))]
    public interface IAmbientDispatch : ATLLib.IAxWinAmbientDispatch {
        
        [DispId(1610743808)]
        bool AllowWindowlessActivation {
            [DispId(1610743808)]
            get;
            [DispId(1610743808)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// The negative dispids are the standard OLE ambient property ids; OLE_COLOR is a 32-bit
        /// value, hence uint.
        /// </summary>
        [DispId(-701)]
        [ComAliasName("stdole.OLE_COLOR")]
        uint BackColor {
            [DispId(-701)]
            [return: ComAliasName("stdole.OLE_COLOR")]
            get;
            [DispId(-701)]
            [param: In()]
            [param: ComAliasName("stdole.OLE_COLOR")]
            set;
        }
        
        [DispId(-704)]
        [ComAliasName("stdole.OLE_COLOR")]
        uint ForeColor {
            [DispId(-704)]
            [return: ComAliasName("stdole.OLE_COLOR")]
            get;
            [DispId(-704)]
            [param: In()]
            [param: ComAliasName("stdole.OLE_COLOR")]
            set;
        }
        
        [DispId(-705)]
        uint LocaleID {
            [DispId(-705)]
            get;
            [DispId(-705)]
            [param: In()]
            set;
        }
        
        [DispId(-709)]
        bool UserMode {
            [DispId(-709)]
            get;
            [DispId(-709)]
            [param: In()]
            set;
        }
        
        [DispId(-713)]
        bool DisplayAsDefault {
            [DispId(-713)]
            get;
            [DispId(-713)]
            [param: In()]
            set;
        }
        
        [DispId(-703)]
        [ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp Font {
            [DispId(-703)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [return: ComAliasName("stdole.IFontDisp")]
            get;
            [DispId(-703)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [param: ComAliasName("stdole.IFontDisp")]
            set;
        }
        
        [DispId(-706)]
        bool MessageReflect {
            [DispId(-706)]
            get;
            [DispId(-706)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// The ref bool is passed as a pointer, so the value can travel both in and out.
        /// </summary>
        [DispId(-711)]
        void ShowGrabHandles(ref bool pbShowGrabHandles);
        
        [DispId(-712)]
        void ShowHatching(ref bool pbShowHatching);
        
        /// <summary>
        /// Flags are carried as raw uint bit sets, with no managed enum to check them.
        /// </summary>
        [DispId(1610743826)]
        uint DocHostFlags {
            [DispId(1610743826)]
            get;
            [DispId(1610743826)]
            [param: In]
            set;
        }
        
        [DispId(1610743828)]
        uint DocHostDoubleClickFlags {
            [DispId(1610743828)]
            get;
            [DispId(1610743828)]
            [param: In]
            set;
        }
        
        [DispId(1610743830)]
        bool AllowContextMenu {
            [DispId(1610743830)]
            get;
            [DispId(1610743830)]
            [param: In]
            set;
        }
        
        [DispId(1610743832)]
        bool AllowShowUI {
            [DispId(1610743832)]
            get;
            [DispId(1610743832)]
            [param: In]
            set;
        }
        
        [DispId(1610743834)]
        string OptionKeyPath {
            [DispId(1610743834)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1610743834)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Selected uses dispid 1, clear of both the negative ambient ids and the high ids above.
        /// </summary>
        [DispId(1)]
        bool Selected {
            [DispId(1)]
            get;
            [DispId(1)]
            [param: In()]
            set;
        }
    }
}
