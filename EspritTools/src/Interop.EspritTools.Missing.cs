/*
 * Completes the interop declarations for the tool type library. The Tools and Utility interfaces
 * carry CoClassAttribute, so `new Tools()` and `new Utility()` create ToolsClass and UtilityClass.
 * _IToolEvents_Event gives managed code four events, and ComEventInterfaceAttribute binds them to
 * the COM source interface _IToolEvents through the event provider. The provider's finalizer
 * unadvises every sink helper still in its list and releases the connection point.
 */
#pragma warning disable CS1591

namespace EspritTools
{
    // Declarations of this type library that the other files use and that were not written out:
    // the coclass interfaces Tools and Utility, the event interface _IToolEvents_Event, the events
    // of ToolsClass and the teardown of the event provider.

    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("915C53D4-E8EC-4585-B5AF-871D1759E4FB")]
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(global::EspritTools.ToolsClass))]
    public interface Tools : global::EspritTools.ITools, _IToolEvents_Event
    {
    }

    /// <summary>
    /// CoClassAttribute lets callers write `new Utility()` to create a UtilityClass while keeping
    /// their variables typed as this interface.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("E286B0D4-8BC2-458A-8568-5FD206BF51BD")]
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(global::EspritTools.UtilityClass))]
    public interface Utility : global::EspritTools.IUtility
    {
    }

    /// <summary>
    /// The runtime serves add and remove on these events through the provider type named here. Flag
    /// value 16 is TypeLibTypeFlags.FHidden.
    /// </summary>
    [global::System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(global::EspritTools._IToolEvents), typeof(global::EspritTools._IToolEvents_EventProvider))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((global::System.Runtime.InteropServices.TypeLibTypeFlags)(16)))]
    [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public interface _IToolEvents_Event
    {
        event global::EspritTools._IToolEvents_OnCreateEventHandler OnCreate;
        event global::EspritTools._IToolEvents_OnModifyEventHandler OnModify;
        event global::EspritTools._IToolEvents_OnDeleteEventHandler OnDelete;
        event global::EspritTools._IToolEvents_OnReorderEventHandler OnReorder;
    }

    public partial class ToolsClass
    {
        /// <summary>
        /// These four events mirror the ones in _IToolEvents_Event, which Tools inherits, so the
        /// coclass exposes the same events.
        /// </summary>
        public virtual extern event global::EspritTools._IToolEvents_OnCreateEventHandler OnCreate;
        public virtual extern event global::EspritTools._IToolEvents_OnModifyEventHandler OnModify;
        public virtual extern event global::EspritTools._IToolEvents_OnDeleteEventHandler OnDelete;
        public virtual extern event global::EspritTools._IToolEvents_OnReorderEventHandler OnReorder;
    }

    internal sealed partial class _IToolEvents_EventProvider
    {
        /// <summary>
        /// Runs on the finalizer thread when the provider is collected, so any sinks still advised
        /// are disconnected from the COM source.
        /// </summary>
        ~_IToolEvents_EventProvider()
        {
            this.RemoveAllEventSinks();
        }

        /// <summary>
        /// Unadvises every helper still in the list and releases the connection point.
        /// </summary>
        private void RemoveAllEventSinks()
        {
            // Takes the provider's own lock while it walks the list and clears both fields.
            lock (this)
            {
                // Any exception is swallowed, because an exception that escapes a finalizer ends
                // the process. If Unadvise throws partway through, the remaining cookies stay
                // advised, and the fields are left unchanged because the nulling lines come later.
                try
                {
                    // A null connection point means the provider has nothing to tear down, so the
                    // method does nothing. Since both fields are nulled below, a second call is a
                    // no-op.
                    if ((this.m_ConnectionPoint != null))
                    {
                        // The count is read once before the loop. With 3 helpers, the loop
                        // unadvises the cookies at indexes 0, 1 and 2.
                        int cnt = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < cnt); i = (i + 1))
                        {
                            global::EspritTools._IToolEvents_SinkHelper tmpSinkHelper = ((global::EspritTools._IToolEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                        }
                        // Drops the runtime wrapper's reference only after every cookie has been
                        // unadvised, since Unadvise needs the live connection point.
                        global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                    }
                }
                catch (global::System.Exception)
                {
                }
            }
        }
    }
}
#pragma warning restore CS1591
