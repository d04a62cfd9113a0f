namespace EspritProperties {
    using System.Runtime.InteropServices;
    
    // Declarations of this type library that the other files use and that were not written out:
    // the coclass interfaces over the I-interfaces, ICustomPropertyListItem, the event interface
    // _IAttributeDataEvents_Event, the event of CustomPropertyClass and the teardown of the event
    // provider.
    
    [ComImport(), Guid("5FD4857E-C900-4C7A-9228-E13EBD7B7578"), CoClass(typeof(CustomPropertiesClass))]
    public interface CustomProperties : ICustomProperties {
    }
    
    [ComImport(), Guid("B46CEFD5-5BEA-4BCC-81C9-C29838CFC0E7"), CoClass(typeof(CustomPropertyClass))]
    public interface CustomProperty : ICustomProperty, _IAttributeDataEvents_Event {
    }
    
    [ComImport(), Guid("848358C5-5BE0-4807-9CFB-CCFFBDF92FE2"), CoClass(typeof(CustomPropertyListClass))]
    public interface CustomPropertyList : ICustomPropertyList {
    }
    
    /// <summary>
    /// No file holds this interface's IID or members (CustomPropertyListItemClass implements none),
    /// so the Guid here is a new one, not the host's.
    /// </summary>
    [ComImport(), Guid("04F5B6B9-456C-45DC-8166-939C653A7180"), TypeLibType(((short)(4288)))]
    public interface ICustomPropertyListItem {
    }
    
    [ComImport(), Guid("04F5B6B9-456C-45DC-8166-939C653A7180"), CoClass(typeof(CustomPropertyListItemClass))]
    public interface CustomPropertyListItem : ICustomPropertyListItem {
    }
    
    [ComImport(), Guid("E6E97655-D22F-4E54-A30E-74BDF09AF1C3"), CoClass(typeof(UtilityClass))]
    public interface Utility : IUtility {
    }
    
    [ComEventInterface(typeof(_IAttributeDataEvents), typeof(_IAttributeDataEvents_EventProvider)), TypeLibType(((short)(16))), ComVisible(false)]
    public interface _IAttributeDataEvents_Event {
        event _IAttributeDataEvents_OnValueChangedEventHandler OnValueChanged;
    }
    
    public partial class CustomPropertyClass {
        public virtual extern event _IAttributeDataEvents_OnValueChangedEventHandler OnValueChanged;
    }
    
    internal sealed partial class _IAttributeDataEvents_EventProvider {
        ~_IAttributeDataEvents_EventProvider() {
            this.RemoveAllEventSinks();
        }
        
        /// <summary>
        /// Unadvises every sink still in the list and releases the connection point.
        /// </summary>
        private void RemoveAllEventSinks() {
            lock(this) {
                try {
                    if ((this.m_ConnectionPoint != null)) {
                        int cnt = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < cnt); index = (index + 1)) {
                            _IAttributeDataEvents_SinkHelper _eventSinkHelper = ((_IAttributeDataEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            this.m_ConnectionPoint.Unadvise(_eventSinkHelper.m_dwCookie);
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                    }
                }
                catch (System.Exception) {
                }
            }
        }
    }
}
