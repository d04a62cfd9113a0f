/*
 * Connects .NET event subscription to a COM connection point. Each add accessor finds the
 * connection point on the container passed to the constructor the first time it is needed, advises
 * a new sink helper, and records that helper in a shared list. Each remove accessor finds the
 * first helper holding an equal delegate, unadvises it by its cookie and drops it from the list.
 * All five events share one connection point and one helper list, so the connection point is
 * released only when the last helper of any event goes; the next add then runs Init again. Every
 * accessor locks on the instance, so subscription changes across all events run one at a time.
 */
using System;
using System.Collections;
using System.Runtime;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace Esprit
{
    internal sealed partial class _IGroupEvents_EventProvider : _IGroupEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor. Init queries it each time the connection point has to be
        /// found again after a full release.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one helper per subscription across all five events. It is null before the first
        /// add and again after the last removal, and remove treats null as nothing to do.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null means the connection point has not been found yet or has been released; each add
        /// accessor checks this field to decide whether to call Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs only under the instance lock taken by the add accessors. The field is assigned only
        /// after FindConnectionPoint returns, so if that call throws, the field stays null and the
        /// next add retries.
        /// </summary>
        private void Init()
        {
            IConnectionPoint point = null;
            Guid iEventSinkGuid;
            // These bytes are the identifier of the event interface requested from the container.
            // Guid(byte[]) reads the first three fields little-endian, so the array order differs
            // from the usual text form.
            byte[] guidBytes = new byte[] { 0xe5, 0x4c, 0xe7, 0x57, 0xd0, 0xa4, 0x15, 0x4c, 0xa9, 0x83, 0x77, 0xbc, 0x13, 0x42, 0xd3, 0x8e };
            iEventSinkGuid = new Guid(guidBytes);
            m_ConnectionPointContainer.FindConnectionPoint(ref iEventSinkGuid, out point);
            m_ConnectionPoint = (IConnectionPoint)point;
            // Init is reached only while m_ConnectionPoint is null, and the list is also null in
            // each such state, so no existing subscription is discarded here.
            m_aEventSinkHelpers = new ArrayList();
        }

        public event _IGroupEvents_BeforeDeleteEventHandler BeforeDelete
        {
        add
        {
            // Each subscription gets its own sink object and cookie. Adding the same delegate
            // twice therefore advises twice and needs two removes.
            _IGroupEvents_SinkHelper item;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                item = new _IGroupEvents_SinkHelper();
                // The helper is added to the list only if Advise succeeds. An event raised between
                // Advise and the next line reaches a helper whose delegate is still null, and its
                // null check ignores it.
                m_ConnectionPoint.Advise(item, out item.m_dwCookie);
                item.m_BeforeDeleteDelegate = value;
                m_aEventSinkHelpers.Add(item);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        remove
        {
            // count is read before RemoveAt, so it keeps the size from before the removal. The
            // loop breaks right after a removal, so that stale bound is never used for indexing.
            int count;
            int index;
            Monitor.Enter(this);
            try
            {
                // A null list means nothing is subscribed. Removing a delegate that was never
                // added, or was already removed, changes nothing and raises no error.
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    // Helpers serving other events are skipped because their BeforeDelete delegate
                    // is null. Only the first equal match in subscription order is removed.
                    for (index = 0; index < count; index++)
                    {
                        _IGroupEvents_SinkHelper helper = (_IGroupEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Delegate equality compares target and method, so a new delegate instance
                        // wrapping the same method on the same object still matches.
                        if (helper.m_BeforeDeleteDelegate != null && helper.m_BeforeDeleteDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Because count is the pre-removal size, count <= 1 means the list has
                            // just become empty. Example: with one BeforeDelete and one OnAdd
                            // subscriber, removing BeforeDelete sees count 2 and keeps the point;
                            // removing OnAdd later sees count 1 and releases it.
                            if (count <= 1)
                            {
                                // Releasing the wrapper and nulling both fields returns the
                                // provider to its initial state, so the next add of any event runs
                                // Init.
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

        public event _IGroupEvents_AfterDeleteEventHandler AfterDelete
        {
        add
        {
            _IGroupEvents_SinkHelper item;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                item = new _IGroupEvents_SinkHelper();
                m_ConnectionPoint.Advise(item, out item.m_dwCookie);
                // Only m_AfterDeleteDelegate is set, so this helper's other callbacks stay no-ops.
                item.m_AfterDeleteDelegate = value;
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
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; index < count; index++)
                    {
                        _IGroupEvents_SinkHelper helper = (_IGroupEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Only helpers created by the AfterDelete add accessor have this delegate
                        // set, so only they can match.
                        if (helper.m_AfterDeleteDelegate != null && helper.m_AfterDeleteDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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

        public event _IGroupEvents_OnChangedEventHandler OnChanged
        {
        add
        {
            _IGroupEvents_SinkHelper item;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                item = new _IGroupEvents_SinkHelper();
                m_ConnectionPoint.Advise(item, out item.m_dwCookie);
                // Only m_OnChangedDelegate is set on this helper.
                item.m_OnChangedDelegate = value;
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
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; index < count; index++)
                    {
                        _IGroupEvents_SinkHelper helper = (_IGroupEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (helper.m_OnChangedDelegate != null && helper.m_OnChangedDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count covers helpers for all five events, so the release below runs
                            // only when no subscription of any kind remains.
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

        public event _IGroupEvents_OnRemoveEventHandler OnRemove
        {
        add
        {
            _IGroupEvents_SinkHelper item;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                item = new _IGroupEvents_SinkHelper();
                m_ConnectionPoint.Advise(item, out item.m_dwCookie);
                // Only m_OnRemoveDelegate is set on this helper.
                item.m_OnRemoveDelegate = value;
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
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; index < count; index++)
                    {
                        _IGroupEvents_SinkHelper helper = (_IGroupEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (helper.m_OnRemoveDelegate != null && helper.m_OnRemoveDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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

        public event _IGroupEvents_OnAddEventHandler OnAdd
        {
        add
        {
            _IGroupEvents_SinkHelper item;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                item = new _IGroupEvents_SinkHelper();
                m_ConnectionPoint.Advise(item, out item.m_dwCookie);
                // Only m_OnAddDelegate is set on this helper.
                item.m_OnAddDelegate = value;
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
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; index < count; index++)
                    {
                        _IGroupEvents_SinkHelper helper = (_IGroupEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (helper.m_OnAddDelegate != null && helper.m_OnAddDelegate.Equals(value))
                        {
                            // The helper leaves the list before Unadvise is called. If Unadvise
                            // throws, the entry is already gone and the lock is still released by
                            // the finally block.
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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

        /// <summary>
        /// The cast happens right away, so a container that lacks IConnectionPointContainer fails
        /// here with InvalidCastException; no COM call is made until the first add.
        /// </summary>
        public _IGroupEvents_EventProvider(object pContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }

        /// <summary>
        /// Releases all references to COM objects held onto by this .NET class.
        /// </summary>
        public void Dispose()
        {
            RemoveAllEventSinks();
            GC.SuppressFinalize(this);
        }
    }
}
