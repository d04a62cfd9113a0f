/*
 * Declares the managed view of a COM add-in component and its outgoing events, and turns those
 * events into .NET delegate calls. AddInClass is an imported COM class whose methods, reachable
 * through IAddIn and IAddInServer, go straight to the COM object. _IAddInEvents is the dispatch
 * interface the component calls back on. _IAddInEvents_EventProvider wraps the component's
 * IConnectionPointContainer: the first subscription to any of its three events looks up one
 * connection point, and each subscription then advises a new _IAddInEvents_SinkHelper holding that
 * single delegate. Removing the last subscription releases the connection point, so a later
 * subscription looks it up again.
 */
namespace EspritCommands
{
    using System;
    using System.Collections;
    using System.ComponentModel;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    [ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("EspritCommands._IAddInEvents\0\0"), DefaultMember("AddCommand"), Guid("75A51AC3-2722-40B7-9D6D-ADB06420A40D"), ComImport, TypeLibType((short) 2)]
    public partial class AddInClass : IAddIn, AddIn, _IAddInEvents_Event, IAddInServer
    {
        /// <summary>
        /// DispId 0 together with the DefaultMember attribute makes AddCommand the default member;
        /// as an InternalCall extern with no body, the call is forwarded to the COM object and the
        /// int result is whatever that object returns.
        /// </summary>
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int AddCommand([In] int Cookie, [In] int UserId, [In, MarshalAs(UnmanagedType.BStr)] string UserName);
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteCommand([In] int CommandId);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern int GetCookie();
        /// <summary>
        /// The Fire_ methods carry no DispId here; they implement IAddInServer, whose declarations
        /// give them DispIds 1 to 3.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Fire_OnCommand([In] int CommandId);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Fire_OnCommandUI([In] int CommandId, out bool Enabled, out bool Checked);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Fire_OnContextHelp([In] int CommandId);
    }

    /// <summary>
    /// Exposes AddCommand, DeleteCommand and GetCookie with the same DispIds 0 to 2 that AddInClass
    /// uses.
    /// </summary>
    [Guid("F117077A-2C8D-450F-92B2-CD1A0D382609"), TypeLibType((short) 0x10c0), ComImport, DefaultMember("AddCommand")]
    public interface IAddIn
    {
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        int AddCommand([In] int Cookie, [In] int UserId, [In, MarshalAs(UnmanagedType.BStr)] string UserName);
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void DeleteCommand([In] int CommandId);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        int GetCookie();
    }

    /// <summary>
    /// Fire_OnCommandUI is the only member here that returns data, through its two out flags.
    /// </summary>
    [Guid("A78705E9-F019-4CFF-B9B5-FD11E35FBBEF"), TypeLibType((short) 0x10c0), ComImport]
    public interface IAddInServer
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void Fire_OnCommand([In] int CommandId);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        void Fire_OnCommandUI([In] int CommandId, out bool Enabled, out bool Checked);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void Fire_OnContextHelp([In] int CommandId);
    }

    /// <summary>
    /// This sink object is handed to IConnectionPoint.Advise, and calls on its _IAddInEvents
    /// methods are forwarded to whichever delegate field is set. The event provider sets exactly
    /// one of the three delegate fields per helper, so a helper created for OnCommand ignores
    /// OnCommandUI and OnContextHelp calls.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never), StructLayout(LayoutKind.Sequential), TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _IAddInEvents_SinkHelper : _IAddInEvents
    {
        /// <summary>
        /// Holds the cookie returned by Advise for this helper; the provider passes it back to
        /// Unadvise when the matching handler is removed.
        /// </summary>
        public int m_dwCookie = 0;
        public _IAddInEvents_OnCommandEventHandler m_OnCommandDelegate = null;
        public _IAddInEvents_OnCommandUIEventHandler m_OnCommandUIDelegate = null;
        public _IAddInEvents_OnContextHelpEventHandler m_OnContextHelpDelegate = null;

        /// <summary>
        /// The constructor is internal, so helpers are created only inside this assembly, by the
        /// event provider.
        /// </summary>
        internal _IAddInEvents_SinkHelper()
        {
        }

        public void OnCommand(int cookie, int userId)
        {
            // Calls for an event this helper was not created for find a null delegate and are
            // ignored.
            if (this.m_OnCommandDelegate != null)
            {
                this.m_OnCommandDelegate(cookie, userId);
            }
        }

        public void OnCommandUI(int cookie, int userId, ref bool enabled, ref bool isChecked)
        {
            if (this.m_OnCommandUIDelegate != null)
            {
                // The COM side passes the flags by ref while the delegate declares them out, so a
                // handler must assign both and its values replace the caller's; with no handler
                // the incoming values stay unchanged.
                this.m_OnCommandUIDelegate(cookie, userId, out enabled, out isChecked);
            }
        }

        public void OnContextHelp(int cookie, int userId)
        {
            if (this.m_OnContextHelpDelegate != null)
            {
                this.m_OnContextHelpDelegate(cookie, userId);
            }
        }
    }

    /// <summary>
    /// DispIds 1 to 3 are the identifiers under which the calling component invokes these methods
    /// through IDispatch.
    /// </summary>
    [Guid("4E2B5196-2A91-46E4-BF0B-57D8EA270819"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(4096), ComImport]
    public interface _IAddInEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnCommand([In] int Cookie, [In] int UserId);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(2)]
        void OnCommandUI([In] int Cookie, [In] int UserId, ref bool Enabled, ref bool Checked);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnContextHelp([In] int Cookie, [In] int UserId);
    }

    [ComVisible(false)]
    public delegate void _IAddInEvents_OnCommandEventHandler([In] int Cookie, [In] int UserId);

    /// <summary>
    /// Unlike the interface method, Enabled and Checked are out here, so every handler must assign
    /// both before returning.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAddInEvents_OnCommandUIEventHandler([In] int Cookie, [In] int UserId, out bool Enabled, out bool Checked);

    [ComVisible(false)]
    public delegate void _IAddInEvents_OnContextHelpEventHandler([In] int Cookie, [In] int UserId);

    [EditorBrowsable(EditorBrowsableState.Never)]
    internal sealed partial class _IAddInEvents_EventProvider : _IAddInEvents_Event, IDisposable
    {
        /// <summary>
        /// Holds one helper per subscription, in subscription order; it stays null until the first
        /// add calls Init and is reset to null when the last helper is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers = null;
        /// <summary>
        /// Null means no connection point is held, which is the condition each add checks before
        /// calling Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint = null;
        /// <summary>
        /// Set once by the constructor and kept for every later Init.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer = null;

        public event _IAddInEvents_OnCommandEventHandler OnCommand
        {
            add
            {
                // Adds and removes of all three events lock on this same instance, so they
                // serialize against one another while changing the list and connection point.
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        // The connection point is found lazily, only when a first handler is
                        // added.
                        this.Init();
                    }
                    _IAddInEvents_SinkHelper delegateHelper = new _IAddInEvents_SinkHelper();
                    int num = 0;
                    // Each subscription gets its own Advise and cookie; adding the same handler
                    // twice creates two helpers, and each remove detaches only one of them.
                    this.m_ConnectionPoint.Advise(delegateHelper, out num);
                    delegateHelper.m_dwCookie = num;
                    // Only this field is set, so the helper forwards OnCommand calls alone.
                    delegateHelper.m_OnCommandDelegate = value;
                    this.m_aEventSinkHelpers.Add(delegateHelper);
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
                    // Removing from a provider that has no subscriptions, or whose last helper is
                    // already gone, does nothing.
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        int num2 = 0;
                        if (0 < count)
                        {
                            do
                            {
                                _IAddInEvents_SinkHelper helper = (_IAddInEvents_SinkHelper) this.m_aEventSinkHelpers[num2];
                                // Delegate Equals compares target and method, so the handler
                                // passed to remove must equal the one added; only the first match
                                // in subscription order is removed, and no match leaves everything
                                // unchanged.
                                if ((helper.m_OnCommandDelegate != null) && (helper.m_OnCommandDelegate.Equals(value) == true))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(num2);
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    // count was read before RemoveAt, so count <= 1 means the
                                    // removed helper was the last. For example, with count 1 the
                                    // list is now empty, the connection point is released, both
                                    // fields are nulled, and the next add calls Init again.
                                    if (count <= 1)
                                    {
                                        Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    // Leaving right after one removal keeps the loop from indexing
                                    // into a list that has just shifted down by one.
                                    break;
                                }
                                num2++;
                            }
                            while (num2 < count);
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
        /// Uses the same add and remove pattern as OnCommand, but the handler goes into the
        /// helper's OnCommandUI field.
        /// </summary>
        public event _IAddInEvents_OnCommandUIEventHandler OnCommandUI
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
                    _IAddInEvents_SinkHelper delegateHelper = new _IAddInEvents_SinkHelper();
                    int num = 0;
                    this.m_ConnectionPoint.Advise(delegateHelper, out num);
                    delegateHelper.m_dwCookie = num;
                    delegateHelper.m_OnCommandUIDelegate = value;
                    this.m_aEventSinkHelpers.Add(delegateHelper);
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
                        int num2 = 0;
                        if (0 < count)
                        {
                            do
                            {
                                _IAddInEvents_SinkHelper helper = (_IAddInEvents_SinkHelper) this.m_aEventSinkHelpers[num2];
                                if ((helper.m_OnCommandUIDelegate != null) && (helper.m_OnCommandUIDelegate.Equals(value) == true))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(num2);
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    if (count <= 1)
                                    {
                                        Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                num2++;
                            }
                            while (num2 < count);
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
        /// Uses the same add and remove pattern as OnCommand, but the handler goes into the
        /// helper's OnContextHelp field.
        /// </summary>
        public event _IAddInEvents_OnContextHelpEventHandler OnContextHelp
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
                    _IAddInEvents_SinkHelper delegateHelper = new _IAddInEvents_SinkHelper();
                    int num = 0;
                    this.m_ConnectionPoint.Advise(delegateHelper, out num);
                    delegateHelper.m_dwCookie = num;
                    delegateHelper.m_OnContextHelpDelegate = value;
                    this.m_aEventSinkHelpers.Add(delegateHelper);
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
                        int num2 = 0;
                        if (0 < count)
                        {
                            do
                            {
                                _IAddInEvents_SinkHelper helper = (_IAddInEvents_SinkHelper) this.m_aEventSinkHelpers[num2];
                                if ((helper.m_OnContextHelpDelegate != null) && (helper.m_OnContextHelpDelegate.Equals(value) == true))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(num2);
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    if (count <= 1)
                                    {
                                        Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                num2++;
                            }
                            while (num2 < count);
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
        /// The argument is cast to IConnectionPointContainer at once, so an object lacking that
        /// interface throws InvalidCastException here; no connection is made until the first event
        /// add.
        /// </summary>
        public _IAddInEvents_EventProvider(object ConnectionPointContainer)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) ConnectionPointContainer;
        }

        private void Init()
        {
            IConnectionPoint ppCP = null;
            // Builds the Guid from a 16-byte table and asks the container for the connection point
            // with that interface identifier.
            Guid riid = new Guid(new byte[] { 
				150, 0x51, 0x2b, 0x4e, 0x91, 0x2a, 0xe4, 70, 0xbf, 11, 0x57, 0xd8, 0xea, 0x27, 8, 0x19
			 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
            this.m_ConnectionPoint = (IConnectionPoint) ppCP;
            // A fresh list goes with each new connection point, so the cookies it holds belong to
            // the current connection point.
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Calls RemoveAllEventSinks first, then GC.SuppressFinalize so the runtime skips
        /// finalizing this instance after an explicit Dispose.
        /// </summary>
        public void Dispose()
        {
            this.RemoveAllEventSinks();
            GC.SuppressFinalize(this);
        }
    }
}
