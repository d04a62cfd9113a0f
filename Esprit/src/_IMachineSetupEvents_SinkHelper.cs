/*
 * Receives OnModify calls from the COM source as an advised sink and forwards them to the stored
 * delegate, ignoring them while the delegate is null. m_dwCookie holds the value from Advise that
 * is later passed to Unadvise.
 */
namespace Esprit
{
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _IMachineSetupEvents_SinkHelper : _IMachineSetupEvents
    {
        public _IMachineSetupEvents_OnModifyEventHandler m_OnModifyDelegate;
        public int m_dwCookie;
        public void OnModify()
        {
            if (m_OnModifyDelegate != null)
            {
                m_OnModifyDelegate();
                return;
            }
        }

        internal _IMachineSetupEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnModifyDelegate = null;
        }
    }
}
