/*
 * Serves as a COM sink for the stock-automation event interface. Each of its seven callbacks
 * passes its arguments unchanged to the matching delegate field, or does nothing when that field
 * is null. The delegate fields and m_dwCookie are public, so whatever code advises this helper can
 * set a handler and store the Advise cookie.
 */
namespace Esprit
{
    /// <summary>
    /// COM sees only the implemented event interface, and the type is marked hidden in the type
    /// library.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _IStockAutomationEvents_SinkHelper : _IStockAutomationEvents
    {
        public _IStockAutomationEvents_OnCalculationStartEventHandler m_OnCalculationStartDelegate;
        public _IStockAutomationEvents_OnCalculationEndEventHandler m_OnCalculationEndDelegate;
        public _IStockAutomationEvents_OnCalculationAbortEventHandler m_OnCalculationAbortDelegate;
        public _IStockAutomationEvents_OnCalculationErrorEventHandler m_OnCalculationErrorDelegate;
        public _IStockAutomationEvents_OnCalculationProgressEventHandler m_OnCalculationProgressDelegate;
        public _IStockAutomationEvents_OnNeedsRecalculationEventHandler m_OnNeedsRecalculationDelegate;
        public _IStockAutomationEvents_OnModeChangeEventHandler m_OnModeChangeDelegate;
        /// <summary>
        /// Holds the cookie from Advise, which Unadvise needs; it is 0 until advised.
        /// </summary>
        public int m_dwCookie;
        public void OnCalculationStart(object oChain)
        {
            if (m_OnCalculationStartDelegate != null)
            {
                m_OnCalculationStartDelegate(oChain);
                return;
            }
        }

        public void OnCalculationEnd(object oChain)
        {
            if (m_OnCalculationEndDelegate != null)
            {
                m_OnCalculationEndDelegate(oChain);
                return;
            }
        }

        public void OnCalculationAbort(object oChain)
        {
            if (m_OnCalculationAbortDelegate != null)
            {
                m_OnCalculationAbortDelegate(oChain);
                return;
            }
        }

        public void OnCalculationError(object oChain)
        {
            if (m_OnCalculationErrorDelegate != null)
            {
                m_OnCalculationErrorDelegate(oChain);
                return;
            }
        }

        /// <summary>
        /// Percent is forwarded as received, with no range check here.
        /// </summary>
        public void OnCalculationProgress(object oChain, int Percent)
        {
            if (m_OnCalculationProgressDelegate != null)
            {
                m_OnCalculationProgressDelegate(oChain, Percent);
                return;
            }
        }

        public void OnNeedsRecalculation(object oChain)
        {
            if (m_OnNeedsRecalculationDelegate != null)
            {
                m_OnNeedsRecalculationDelegate(oChain);
                return;
            }
        }

        /// <summary>
        /// Because Off is passed by ref, a value the handler assigns is returned to the caller;
        /// with no handler it comes back unchanged.
        /// </summary>
        public void OnModeChange(ref bool Off)
        {
            if (m_OnModeChangeDelegate != null)
            {
                m_OnModeChangeDelegate(ref Off);
                return;
            }
        }

        /// <summary>
        /// No delegates are set at the start, so every callback is a no-op until a handler is
        /// assigned.
        /// </summary>
        internal _IStockAutomationEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnCalculationStartDelegate = null;
            m_OnCalculationEndDelegate = null;
            m_OnCalculationAbortDelegate = null;
            m_OnCalculationErrorDelegate = null;
            m_OnCalculationProgressDelegate = null;
            m_OnNeedsRecalculationDelegate = null;
            m_OnModeChangeDelegate = null;
        }
    }
}
