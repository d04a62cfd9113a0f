namespace Esprit
{
    using System;
    using System.Collections;
    using System.Threading;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    // Second copy of _IDocumentEvents_SinkHelper, left out of the build: the fuller one is in Interop.Esprit.cs.
#if DUPLICATE_LEFT_OUT
    /// <summary>
    /// Sink object handed to the connection point, one per subscription. Only one delegate field is
    /// ever set on an instance, yet the source calls every method on every advised sink. The null
    /// checks turn calls for other events into no-ops.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IDocumentEvents_SinkHelper : _IDocumentEvents
    {
        public _IDocumentEvents_AfterDocumentPrintEventHandler m_AfterDocumentPrintDelegate;
        /// <summary>
        /// Cookie returned by Advise. Unadvise needs it to detach this sink, and it is 0 until
        /// Advise succeeds.
        /// </summary>
        public int m_dwCookie;
        public _IDocumentEvents_AfterDocumentSaveEventHandler m_AfterDocumentSaveDelegate;
        public _IDocumentEvents_BeforeDocumentCloseEventHandler m_BeforeDocumentCloseDelegate;
        public _IDocumentEvents_BeforeDocumentPrintEventHandler m_BeforeDocumentPrintDelegate;
        public _IDocumentEvents_BeforeDocumentSaveEventHandler m_BeforeDocumentSaveDelegate;
        public _IDocumentEvents_OnActiveSelectionSetChangedEventHandler m_OnActiveSelectionSetChangedDelegate;
        public _IDocumentEvents_OnActiveWorkCoordinateChangedEventHandler m_OnActiveWorkCoordinateChangedDelegate;
        public _IDocumentEvents_OnDigitizeEventHandler m_OnDigitizeDelegate;
        public _IDocumentEvents_OnDigitizeAbortEventHandler m_OnDigitizeAbortDelegate;
        public _IDocumentEvents_OnDocumentMergeEventHandler m_OnDocumentMergeDelegate;
        public _IDocumentEvents_OnLeftMouseClickEventHandler m_OnLeftMouseClickDelegate;
        public _IDocumentEvents_OnMachineModeChangeEventHandler m_OnMachineModeChangeDelegate;
        public _IDocumentEvents_OnRefreshEventHandler m_OnRefreshDelegate;

        public void AfterDocumentPrint()
        {
            if (this.m_AfterDocumentPrintDelegate != null)
            {
                this.m_AfterDocumentPrintDelegate();
            }
        }

        public void AfterDocumentSave()
        {
            if (this.m_AfterDocumentSaveDelegate != null)
            {
                this.m_AfterDocumentSaveDelegate();
            }
        }

        public void BeforeDocumentClose()
        {
            if (this.m_BeforeDocumentCloseDelegate != null)
            {
                this.m_BeforeDocumentCloseDelegate();
            }
        }

        /// <summary>
        /// The ref is passed straight through, so a value the handler writes to a travels back to
        /// the event source. With no handler, a comes back as the source sent it.
        /// </summary>
        public void BeforeDocumentPrint(ref bool a)
        {
            if (this.m_BeforeDocumentPrintDelegate != null)
            {
                this.m_BeforeDocumentPrintDelegate(ref a);
            }
        }

        public void BeforeDocumentSave()
        {
            if (this.m_BeforeDocumentSaveDelegate != null)
            {
                this.m_BeforeDocumentSaveDelegate();
            }
        }

        public void OnActiveSelectionSetChanged()
        {
            if (this.m_OnActiveSelectionSetChangedDelegate != null)
            {
                this.m_OnActiveSelectionSetChangedDelegate();
            }
        }

        public void OnActiveWorkCoordinateChanged()
        {
            if (this.m_OnActiveWorkCoordinateChangedDelegate != null)
            {
                this.m_OnActiveWorkCoordinateChangedDelegate();
            }
        }

        public void OnDigitize()
        {
            if (this.m_OnDigitizeDelegate != null)
            {
                this.m_OnDigitizeDelegate();
            }
        }

        public void OnDigitizeAbort()
        {
            if (this.m_OnDigitizeAbortDelegate != null)
            {
                this.m_OnDigitizeAbortDelegate();
            }
        }

        /// <summary>
        /// Both integers are forwarded unchanged. Their meaning is defined by the event source.
        /// </summary>
        public void OnDocumentMerge(int a, int b)
        {
            if (this.m_OnDocumentMergeDelegate != null)
            {
                this.m_OnDocumentMergeDelegate(a, b);
            }
        }

        /// <summary>
        /// d defaults to 0 when the caller omits it. Whatever the handler leaves in d is returned
        /// to the source.
        /// </summary>
        public void OnLeftMouseClick(double a, double b, double c, [Optional, DefaultParameterValue((short) 0)] ref short d)
        {
            if (this.m_OnLeftMouseClickDelegate != null)
            {
                this.m_OnLeftMouseClickDelegate(a, b, c, ref d);
            }
        }

        public void OnMachineModeChange()
        {
            if (this.m_OnMachineModeChangeDelegate != null)
            {
                this.m_OnMachineModeChangeDelegate();
            }
        }

        public void OnRefresh()
        {
            if (this.m_OnRefreshDelegate != null)
            {
                this.m_OnRefreshDelegate();
            }
        }
    }
#endif

    internal sealed partial class _IDocumentEvents_EventProvider : _IDocumentEvents_Event, IDisposable
    {
        /// <summary>
        /// One sink helper per successful add, in add order. It is null until the first add and
        /// becomes null again when the last helper is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Set once at construction and used only by Init.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null means not connected. The next add of any event calls Init again, so the connection
        /// is made lazily and can be rebuilt.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Every event below repeats this add/remove pattern. Only the sink field that receives the
        /// handler differs.
        /// </summary>
        public event _IDocumentEvents_AfterDocumentPrintEventHandler AfterDocumentPrint
        {
            add
            {
                // add and remove of every event share this monitor, so the list and the connection
                // point always change together.
                Monitor.Enter(this);
                try
                {
                    // The first add of any event, or the first add after the last remove, connects
                    // here. If Init throws, m_ConnectionPoint stays null and this add adds
                    // nothing.
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    // A fresh sink per subscription, never shared between events or handlers. Its
                    // cookie identifies exactly this registration.
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    // Advise runs before the helper is stored. If Advise throws, nothing is added
                    // and the list holds only advised sinks. A call arriving before the delegate
                    // is assigned finds the field null and is dropped.
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_AfterDocumentPrintDelegate = value;
                    // There is no duplicate check. Adding the same delegate twice advises two
                    // sinks, and the handler then runs twice per notification.
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    // A remove on a provider that has no subscribers, or never had any, does
                    // nothing.
                    if (this.m_aEventSinkHelpers != null)
                    {
                        // count is read before removal. The loop breaks right after the one
                        // RemoveAt, so the shifted list is never indexed with the stale count.
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            // Delegate Equals compares target and method. Only the first matching
                            // helper is removed, so a handler added twice needs two removes. A
                            // handler that was never added, or a null value, matches nothing and
                            // leaves everything unchanged.
                            if ((helper.m_AfterDocumentPrintDelegate != null) && helper.m_AfterDocumentPrintDelegate.Equals(value))
                            {
                                // The helper leaves the list before Unadvise. If Unadvise throws,
                                // the list no longer holds that helper, but the connection point
                                // is kept.
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count is the list size before RemoveAt, so count <= 1 means the
                                // list is now empty. The count spans all events, so the connection
                                // stays open while any event still has a subscriber. After the
                                // release both fields are null, and the next add calls Init for a
                                // fresh connection point and list.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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

        public event _IDocumentEvents_AfterDocumentSaveEventHandler AfterDocumentSave
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_AfterDocumentSaveDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_AfterDocumentSaveDelegate != null) && helper.m_AfterDocumentSaveDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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

        public event _IDocumentEvents_BeforeDocumentCloseEventHandler BeforeDocumentClose
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_BeforeDocumentCloseDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_BeforeDocumentCloseDelegate != null) && helper.m_BeforeDocumentCloseDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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
        /// The handler takes a ref bool, so its result reaches the source through the sink's ref
        /// parameter.
        /// </summary>
        public event _IDocumentEvents_BeforeDocumentPrintEventHandler BeforeDocumentPrint
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_BeforeDocumentPrintDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_BeforeDocumentPrintDelegate != null) && helper.m_BeforeDocumentPrintDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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

        public event _IDocumentEvents_BeforeDocumentSaveEventHandler BeforeDocumentSave
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_BeforeDocumentSaveDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_BeforeDocumentSaveDelegate != null) && helper.m_BeforeDocumentSaveDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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
        /// The handler receives three doubles and a ref short. The short is returned to the source
        /// after the handler runs.
        /// </summary>
        public event _IDocumentEvents_OnLeftMouseClickEventHandler OnLeftMouseClick
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_OnLeftMouseClickDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_OnLeftMouseClickDelegate != null) && helper.m_OnLeftMouseClickDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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
        /// The handler receives the two integers from the source unchanged.
        /// </summary>
        public event _IDocumentEvents_OnDocumentMergeEventHandler OnDocumentMerge
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_OnDocumentMergeDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_OnDocumentMergeDelegate != null) && helper.m_OnDocumentMergeDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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

        public event _IDocumentEvents_OnMachineModeChangeEventHandler OnMachineModeChange
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_OnMachineModeChangeDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_OnMachineModeChangeDelegate != null) && helper.m_OnMachineModeChangeDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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

        public event _IDocumentEvents_OnActiveWorkCoordinateChangedEventHandler OnActiveWorkCoordinateChanged
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_OnActiveWorkCoordinateChangedDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_OnActiveWorkCoordinateChangedDelegate != null) && helper.m_OnActiveWorkCoordinateChangedDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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

        public event _IDocumentEvents_OnRefreshEventHandler OnRefresh
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_OnRefreshDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_OnRefreshDelegate != null) && helper.m_OnRefreshDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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

        public event _IDocumentEvents_OnDigitizeEventHandler OnDigitize
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_OnDigitizeDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_OnDigitizeDelegate != null) && helper.m_OnDigitizeDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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

        public event _IDocumentEvents_OnDigitizeAbortEventHandler OnDigitizeAbort
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_OnDigitizeAbortDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_OnDigitizeAbortDelegate != null) && helper.m_OnDigitizeAbortDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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

        public event _IDocumentEvents_OnActiveSelectionSetChangedEventHandler OnActiveSelectionSetChanged
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _IDocumentEvents_SinkHelper sinkHelper = new _IDocumentEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_OnActiveSelectionSetChangedDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < count; i++)
                        {
                            _IDocumentEvents_SinkHelper helper = (_IDocumentEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                            if ((helper.m_OnActiveSelectionSetChangedDelegate != null) && helper.m_OnActiveSelectionSetChangedDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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
        /// container must implement IConnectionPointContainer, or the cast throws
        /// InvalidCastException here. No connection is made until the first add.
        /// </summary>
        public _IDocumentEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        /// <summary>
        /// Looks up the connection point for the event interface and starts an empty helper list.
        /// If the container does not expose that interface, the failing HRESULT surfaces as an
        /// exception and the fields keep their previous values.
        /// </summary>
        private void Init()
        {
            IConnectionPoint ppCP = null;
            // Byte-array form of the interface identifier passed to FindConnectionPoint. Changing
            // any byte makes the lookup ask for a different interface.
            Guid guid = new Guid(new byte[] { 0xec, 0x4f, 160, 0x7a, 70, 0xda, 0x11, 0x4d, 0xbf, 0x2e, 0x7, 0x94, 0xa9, 0x7d, 0x76, 0x17 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out ppCP);
            this.m_ConnectionPoint = ppCP;
            // A new list each time, so no helper from an earlier connection survives into the new
            // one.
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Releases all references to COM objects held onto by this .NET class.
        /// </summary>
        public void Dispose()
        {
            this.RemoveAllEventSinks();
            GC.SuppressFinalize(this);
        }
    }
}
