/*
 * Acts as the sink object advised on the connection point. The COM source calls its interface
 * methods, and each method forwards to its matching delegate field or does nothing when that field
 * is null. The provider sets one delegate per helper.
 */
using System;

namespace Esprit
{
    /// <summary>
    /// With ClassInterfaceType.None, COM sees only the implemented event interface and no generated
    /// class interface; FHidden hides the type in type-library browsers.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _IGroupEvents_SinkHelper : _IGroupEvents
    {
        public _IGroupEvents_BeforeDeleteEventHandler m_BeforeDeleteDelegate;
        public _IGroupEvents_AfterDeleteEventHandler m_AfterDeleteDelegate;
        public _IGroupEvents_OnChangedEventHandler m_OnChangedDelegate;
        public _IGroupEvents_OnRemoveEventHandler m_OnRemoveDelegate;
        public _IGroupEvents_OnAddEventHandler m_OnAddDelegate;
        /// <summary>
        /// Set through the out argument of Advise and passed back to Unadvise.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Because SuppressDefault is passed by ref, a value the handler assigns reaches the
        /// caller; with no handler it is left unchanged.
        /// </summary>
        public void BeforeDelete(ref bool SuppressDefault)
        {
            if (m_BeforeDeleteDelegate != null)
            {
                m_BeforeDeleteDelegate(ref SuppressDefault);
                return;
            }
        }

        public void AfterDelete()
        {
            if (m_AfterDeleteDelegate != null)
            {
                m_AfterDeleteDelegate();
                return;
            }
        }

        public void OnChanged()
        {
            if (m_OnChangedDelegate != null)
            {
                m_OnChangedDelegate();
                return;
            }
        }

        /// <summary>
        /// Lines is passed by ref, so a handler may replace the array and the caller receives the
        /// replacement.
        /// </summary>
        public void OnRemove(ref Array Lines)
        {
            if (m_OnRemoveDelegate != null)
            {
                m_OnRemoveDelegate(ref Lines);
                return;
            }
        }

        public void OnAdd(ref Array Lines, object Source)
        {
            if (m_OnAddDelegate != null)
            {
                m_OnAddDelegate(ref Lines, Source);
                return;
            }
        }

        internal _IGroupEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_BeforeDeleteDelegate = null;
            m_AfterDeleteDelegate = null;
            m_OnChangedDelegate = null;
            m_OnRemoveDelegate = null;
            m_OnAddDelegate = null;
        }
    }
}
