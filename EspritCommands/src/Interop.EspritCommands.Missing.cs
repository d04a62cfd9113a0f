namespace EspritCommands
{
    using System;
    using System.Runtime.InteropServices;
    using System.Threading;

    // Declarations of this type library that the other files use and that were not written out:
    // the coclass interface AddIn, its event interface, the events of AddInClass and the
    // teardown of the event provider.

    [ComImport, Guid("F117077A-2C8D-450F-92B2-CD1A0D382609"), CoClass(typeof(AddInClass))]
    public interface AddIn : IAddIn, _IAddInEvents_Event
    {
    }

    [ComEventInterface(typeof(_IAddInEvents), typeof(_IAddInEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IAddInEvents_Event
    {
        event _IAddInEvents_OnCommandEventHandler OnCommand;
        event _IAddInEvents_OnCommandUIEventHandler OnCommandUI;
        event _IAddInEvents_OnContextHelpEventHandler OnContextHelp;
    }

    public partial class AddInClass
    {
        public virtual extern event _IAddInEvents_OnCommandEventHandler OnCommand;
        public virtual extern event _IAddInEvents_OnCommandUIEventHandler OnCommandUI;
        public virtual extern event _IAddInEvents_OnContextHelpEventHandler OnContextHelp;
    }

    internal sealed partial class _IAddInEvents_EventProvider
    {
        ~_IAddInEvents_EventProvider()
        {
            this.RemoveAllEventSinks();
        }

        /// <summary>
        /// Unadvises every sink helper still attached and releases the connection point.
        /// </summary>
        private void RemoveAllEventSinks()
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int num2 = 0; num2 < count; num2++)
                    {
                        _IAddInEvents_SinkHelper helper = (_IAddInEvents_SinkHelper) this.m_aEventSinkHelpers[num2];
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            catch (Exception)
            {
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
    }
}
