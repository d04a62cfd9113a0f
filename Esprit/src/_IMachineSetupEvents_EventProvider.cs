/*
 * Connects the single OnModify .NET event to a COM connection point. The connection point is found
 * on the first add, one sink helper with its own cookie is advised per subscription and kept in a
 * list, and the point is released when the last subscription is removed, so a later add finds it
 * again. Every accessor locks on the instance.
 */
using System;
using System.Collections;
using System.Runtime;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace Esprit
{
    internal sealed partial class _IMachineSetupEvents_EventProvider : _IMachineSetupEvents_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs under the add accessor's lock. The connection point is stored only if
        /// FindConnectionPoint returns normally, so a throwing call leaves it null and a later add
        /// retries.
        /// </summary>
        private void Init()
        {
            IConnectionPoint point = null;
            Guid iEventSinkGuid;
            // These bytes identify the event interface requested from the container; Guid(byte[])
            // reads the first three fields little-endian.
            byte[] guidBytes = new byte[] { 170, 0xce, 0x81, 0xbc, 0x10, 0xcc, 0xe8, 0x44, 0xae, 0x8b, 7, 0xbc, 0xd3, 0x56, 0x38, 0x51 };
            iEventSinkGuid = new Guid(guidBytes);
            m_ConnectionPointContainer.FindConnectionPoint(ref iEventSinkGuid, out point);
            m_ConnectionPoint = (IConnectionPoint)point;
            m_aEventSinkHelpers = new ArrayList();
        }

        public event _IMachineSetupEvents_OnModifyEventHandler OnModify
        {
        add
        {
            _IMachineSetupEvents_SinkHelper item;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                item = new _IMachineSetupEvents_SinkHelper();
                // A duplicate add advises a second helper. An event raised before the delegate is
                // stored on the next line meets a null delegate and is ignored.
                m_ConnectionPoint.Advise(item, out item.m_dwCookie);
                item.m_OnModifyDelegate = value;
                m_aEventSinkHelpers.Add(item);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        remove
        {
            int count;
            int index;
            Monitor.Enter(this);
            try
            {
                // A null list means nothing is subscribed, so the remove does nothing.
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; index < count; index++)
                    {
                        _IMachineSetupEvents_SinkHelper helper = (_IMachineSetupEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Only the first helper whose delegate equals value is removed, even when
                        // several are equal.
                        if (helper.m_OnModifyDelegate != null && helper.m_OnModifyDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is the size before removal. Example: two adds of one handler
                            // give count 2, so the first remove keeps the point; the second sees
                            // count 1, releases it and nulls both fields so the next add runs
                            // Init.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        }

        public _IMachineSetupEvents_EventProvider(object pContainer)
        {
            // The cast fails here with InvalidCastException if the object lacks
            // IConnectionPointContainer.
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }

        public void Dispose()
        {
            RemoveAllEventSinks();
            GC.SuppressFinalize(this);
        }
    }
}
