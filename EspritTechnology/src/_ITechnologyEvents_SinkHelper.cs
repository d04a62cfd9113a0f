/*
 * Receives technology event calls from the COM source and passes each to the handler stored for
 * that event, doing nothing when the slot is null. One instance is advised per subscription, so
 * the source calls every method on every helper, and the provider fills one slot per helper.
 * Arguments marked ref are passed on by reference, so values a handler writes reach this method's
 * caller.
 */
#pragma warning disable 1591

namespace EspritTechnology
{
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed partial class _ITechnologyEvents_SinkHelper : _ITechnologyEvents
    {
        public void OnModify(int a, bool b, global::EspritConstants.espTechEditType c)
        {
            if (m_OnModifyDelegate != null)
            {
                m_OnModifyDelegate(a, b, c);
            }
        }

        public void OnKBMPageCommand(global::EspritConstants.kbmPageMenuCommand a)
        {
            if (m_OnKBMPageCommandDelegate != null)
            {
                m_OnKBMPageCommandDelegate(a);
            }
        }

        public void OnKBMItemCommand(global::EspritConstants.kbmItemMenuCommand a, int b)
        {
            if (m_OnKBMItemCommandDelegate != null)
            {
                m_OnKBMItemCommandDelegate(a, b);
            }
        }

        /// <summary>
        /// With no handler, the ref flags g and h return to the caller unchanged; a handler may set
        /// either before the call returns.
        /// </summary>
        public void OnExpression(int a, global::EspritConstants.espTechEditType b, bool c, object d, string e, string f, ref bool g, ref bool h)
        {
            if (m_OnExpressionDelegate != null)
            {
                m_OnExpressionDelegate(a, b, c, d, e, f, ref g, ref h);
            }
        }

        /// <summary>
        /// A handler can change b through the ref, and the caller sees the new value after this
        /// returns.
        /// </summary>
        public void OnBeforeCtrlSetData(int a, ref bool b)
        {
            if (m_OnBeforeCtrlSetDataDelegate != null)
            {
                m_OnBeforeCtrlSetDataDelegate(a, ref b);
            }
        }

        public void OnDigitize(int a)
        {
            if (m_OnDigitizeDelegate != null)
            {
                m_OnDigitizeDelegate(a);
            }
        }

        public void OnShutdown(int a)
        {
            if (m_OnShutdownDelegate != null)
            {
                m_OnShutdownDelegate(a);
            }
        }

        public void OnLoadTool(int a)
        {
            if (m_OnLoadToolDelegate != null)
            {
                m_OnLoadToolDelegate(a);
            }
        }

        public void OnFeedSpeed(int a, bool b, global::EspritConstants.espTechEditType c)
        {
            if (m_OnFeedSpeedDelegate != null)
            {
                m_OnFeedSpeedDelegate(a, b, c);
            }
        }

        /// <summary>
        /// All three arguments are by reference: the handler can rewrite the flag, the number and
        /// the string, and the caller reads them back.
        /// </summary>
        public void OnDataValidation(ref bool a, ref int b, ref string c)
        {
            if (m_OnDataValidationDelegate != null)
            {
                m_OnDataValidationDelegate(ref a, ref b, ref c);
            }
        }

        /// <summary>
        /// A handler may assign b a different ITechnology object, which then replaces the caller's
        /// reference.
        /// </summary>
        public void OnGetTool(int a, ref ITechnology b)
        {
            if (m_OnGetToolDelegate != null)
            {
                m_OnGetToolDelegate(a, ref b);
            }
        }

        public void OnSetTool(int a)
        {
            if (m_OnSetToolDelegate != null)
            {
                m_OnSetToolDelegate(a);
            }
        }

        /// <summary>
        /// A cookie of 0 and null slots describe a helper not yet advised; the event provider sets
        /// the cookie and one slot right after creating it.
        /// </summary>
        internal _ITechnologyEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnModifyDelegate = null;
            m_OnKBMPageCommandDelegate = null;
            m_OnKBMItemCommandDelegate = null;
            m_OnExpressionDelegate = null;
            m_OnBeforeCtrlSetDataDelegate = null;
            m_OnDigitizeDelegate = null;
            m_OnShutdownDelegate = null;
            m_OnLoadToolDelegate = null;
            m_OnFeedSpeedDelegate = null;
            m_OnDataValidationDelegate = null;
            m_OnGetToolDelegate = null;
            m_OnSetToolDelegate = null;
        }
    }
}
