/*
 * Receives parameter events from the COM source and forwards OnModify and OnUpdate to the handler
 * stored in the matching slot, doing nothing when that slot is null. The attributes give it no
 * class interface and hide it in type libraries.
 */
#pragma warning disable 1591

namespace EspritTechnology
{
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed partial class _IParameterEvents_SinkHelper : _IParameterEvents
    {
        public void OnModify()
        {
            if (m_OnModifyDelegate != null)
            {
                m_OnModifyDelegate();
            }
        }

        public void OnUpdate(int a)
        {
            if (m_OnUpdateDelegate != null)
            {
                m_OnUpdateDelegate(a);
            }
        }

        internal _IParameterEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnModifyDelegate = null;
            m_OnUpdateDelegate = null;
        }
    }
}
