/*
 * Managed bindings for a COM tool library: imported interfaces and coclasses whose members forward
 * to a COM object, plus plumbing that turns the library's outgoing _IToolEvents calls into .NET
 * events. The first subscription to any event on _IToolEvents_EventProvider looks up a connection
 * point on the container object. Each later subscription also creates its own
 * _IToolEvents_SinkHelper, advises it on that connection point and keeps the returned cookie. When
 * the COM source fires, it calls the helper, which invokes the single delegate it was given.
 * Removing a handler unadvises that helper; removing the last one of any kind releases the
 * connection point, so the next subscription starts from lookup again.
 */
#pragma warning disable CS1591

namespace EspritTools
{
    /// <summary>
    /// The object handed to IConnectionPoint.Advise as the event receiver, and the only place COM
    /// callbacks enter managed code. ClassInterfaceType.None stops the runtime from generating a
    /// class interface, so COM reaches it only through _IToolEvents. Each provider add accessor
    /// creates a fresh helper and fills exactly one delegate field. A given helper therefore
    /// forwards one event kind and ignores calls for the other three.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((global::System.Runtime.InteropServices.TypeLibTypeFlags)(512)))]
    public sealed class _IToolEvents_SinkHelper : global::EspritTools._IToolEvents
    {
        /// <summary>
        /// The four delegate fields are each null unless this helper was created for that event.
        /// The matching method checks its own field, so a helper registered for OnDelete drops
        /// incoming OnCreate, OnModify and OnReorder calls.
        /// </summary>
        public global::EspritTools._IToolEvents_OnCreateEventHandler m_OnCreateDelegate;
        
        public global::EspritTools._IToolEvents_OnModifyEventHandler m_OnModifyDelegate;
        
        public global::EspritTools._IToolEvents_OnDeleteEventHandler m_OnDeleteDelegate;
        
        public global::EspritTools._IToolEvents_OnReorderEventHandler m_OnReorderDelegate;
        
        /// <summary>
        /// Cookie returned by Advise for this helper and passed back to Unadvise on removal, so
        /// that exactly this connection is cut. It stays 0 until Advise succeeds and the provider
        /// stores the value.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Entry point the COM source calls. It hands the tool object to the stored delegate, or
        /// does nothing when this helper serves another event.
        /// </summary>
        public void OnCreate(object tool)
        {
            if ((m_OnCreateDelegate != null))
            {
                m_OnCreateDelegate(tool);
                return;
            }
        }
        
        /// <summary>
        /// Passes oldName, clCode and tool through unchanged and in the same order as the
        /// delegate's signature. Nothing is checked or converted here.
        /// </summary>
        public void OnModify(string oldName, int clCode, object tool)
        {
            if ((m_OnModifyDelegate != null))
            {
                m_OnModifyDelegate(oldName, clCode, tool);
                return;
            }
        }
        
        public void OnDelete(object tool)
        {
            if ((m_OnDeleteDelegate != null))
            {
                m_OnDeleteDelegate(tool);
                return;
            }
        }
        
        /// <summary>
        /// Carries no arguments, so a handler learns only that the event fired.
        /// </summary>
        public void OnReorder()
        {
            if ((m_OnReorderDelegate != null))
            {
                m_OnReorderDelegate();
                return;
            }
        }

        /// <summary>
        /// Internal so that only code in this assembly, in practice the provider's add accessors,
        /// creates helpers. The explicit resets match the field defaults and leave every event kind
        /// disabled until one delegate is assigned.
        /// </summary>
        internal _IToolEvents_SinkHelper()
        {
            m_dwCookie = 0;
            this.m_OnCreateDelegate = null;
            this.m_OnModifyDelegate = null;
            this.m_OnDeleteDelegate = null;
            this.m_OnReorderDelegate = null;
        }
    }

    internal sealed partial class _IToolEvents_EventProvider : _IToolEvents_Event, System.IDisposable
    {
        /// <summary>
        /// The COM object given to the constructor, viewed as IConnectionPointContainer. Init uses
        /// it only to find the connection point, which can happen several times if subscriptions
        /// drop to zero and start again.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Every helper currently advised, across all four events, in subscription order. It is
        /// null before the first Init and again after the last handler is removed, which is why
        /// every remove accessor checks it for null first.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Doubles as the initialized flag: each add accessor calls Init while this is null. It is
        /// reset to null only when the last helper is removed.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the IID below and starts an empty helper list. Callers
        /// hold the lock. If FindConnectionPoint reports a failure it surfaces as an exception, and
        /// the list is not created; m_ConnectionPoint stays null, so the next add tries again.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint tmpConnectionPoint = null;
            // Guid(byte[]) needs exactly 16 bytes; this IID selects which connection point the
            // container returns.
            global::System.Guid tmpIID = new global::System.Guid(new byte[] { 242, 67, 150, 96, 113, 100, 120, 79, 180, 245, 223, 49, 195, 162, 27, 39 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            this.m_ConnectionPoint = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPoint)(tmpConnectionPoint));
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Hand-written accessors replace the usual delegate field. Each subscription gets its own
        /// sink helper and its own Advise, so three OnCreate handlers mean three COM connections,
        /// each called separately by the source. Adding the same delegate twice creates two sinks;
        /// removing it once detaches only the first in list order.
        /// </summary>
        public event global::EspritTools._IToolEvents_OnCreateEventHandler OnCreate
        {
            add
            {
                // One lock on the provider covers all eight accessors, because the four events
                // share m_ConnectionPoint and m_aEventSinkHelpers.
                lock (this)
                {
                    if ((this.m_ConnectionPoint == null)) 
                    {
                        this.Init();
                    }
                    global::EspritTools._IToolEvents_SinkHelper tmpSinkHelper = new global::EspritTools._IToolEvents_SinkHelper();
                    int dwCookie;
                    // Advise comes before the helper is stored in the list. If it throws, the
                    // helper is simply dropped and the list is left as it was.
                    this.m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_OnCreateDelegate = value;
                    this.m_aEventSinkHelpers.Add(tmpSinkHelper);
                }
            }
            // Linear search for the first helper whose OnCreate delegate Equals value, where
            // delegates are equal when they have the same target and method. Helpers created for
            // other events hold null here and are skipped. A delegate that was never added matches
            // nothing, and the call does nothing.
            remove
            {
                lock (this)
                {
                    if ((this.m_aEventSinkHelpers != null)) 
                    {
                        // cnt is the count before removal. The loop breaks right after RemoveAt,
                        // so the shrinking list is never indexed with the old count.
                        int cnt = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < cnt); i = (i + 1))
                        {
                            global::EspritTools._IToolEvents_SinkHelper tmpSinkHelper = ((global::EspritTools._IToolEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if ((((tmpSinkHelper.m_OnCreateDelegate != null) && tmpSinkHelper.m_OnCreateDelegate.Equals(value))))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                // cnt == 1 means the helper just removed was the last one of any
                                // event kind. Example: with one OnCreate and one OnDelete handler,
                                // removing OnCreate sees cnt 2 and keeps the connection point.
                                // Removing OnDelete afterwards sees cnt 1 and releases it.
                                if ((cnt == 1))
                                {
                                    // Drops the runtime wrapper's reference to the connection
                                    // point. The two nulls that follow make the next add call Init
                                    // and build a fresh list.
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Same per-handler sink scheme as OnCreate, with value kept in m_OnModifyDelegate. The
        /// helper's OnModify delivers the three arguments to it unchanged.
        /// </summary>
        public event global::EspritTools._IToolEvents_OnModifyEventHandler OnModify
        {
            add
            {
                lock (this)
                {
                    if ((this.m_ConnectionPoint == null)) 
                    {
                        this.Init();
                    }
                    global::EspritTools._IToolEvents_SinkHelper tmpSinkHelper = new global::EspritTools._IToolEvents_SinkHelper();
                    int dwCookie;
                    this.m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_OnModifyDelegate = value;
                    this.m_aEventSinkHelpers.Add(tmpSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if ((this.m_aEventSinkHelpers != null)) 
                    {
                        int cnt = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < cnt); i = (i + 1))
                        {
                            global::EspritTools._IToolEvents_SinkHelper tmpSinkHelper = ((global::EspritTools._IToolEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Matching looks only at m_OnModifyDelegate, so this accessor never
                            // unadvises a sink that belongs to another event.
                            if ((((tmpSinkHelper.m_OnModifyDelegate != null) && tmpSinkHelper.m_OnModifyDelegate.Equals(value))))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                // This event and the other three share the same cleanup rule:
                                // whichever removal empties the shared list releases the
                                // connection point.
                                if ((cnt == 1))
                                {
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Same scheme again, storing value in m_OnDeleteDelegate. A delete handler and a create
        /// handler each hold their own cookie and are unadvised independently.
        /// </summary>
        public event global::EspritTools._IToolEvents_OnDeleteEventHandler OnDelete
        {
            add
            {
                lock (this)
                {
                    if ((this.m_ConnectionPoint == null)) 
                    {
                        this.Init();
                    }
                    global::EspritTools._IToolEvents_SinkHelper tmpSinkHelper = new global::EspritTools._IToolEvents_SinkHelper();
                    int dwCookie;
                    this.m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_OnDeleteDelegate = value;
                    this.m_aEventSinkHelpers.Add(tmpSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if ((this.m_aEventSinkHelpers != null)) 
                    {
                        int cnt = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < cnt); i = (i + 1))
                        {
                            global::EspritTools._IToolEvents_SinkHelper tmpSinkHelper = ((global::EspritTools._IToolEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if ((((tmpSinkHelper.m_OnDeleteDelegate != null) && tmpSinkHelper.m_OnDeleteDelegate.Equals(value))))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                if ((cnt == 1))
                                {
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Same scheme for the argument-less OnReorder; value is kept in m_OnReorderDelegate.
        /// </summary>
        public event global::EspritTools._IToolEvents_OnReorderEventHandler OnReorder
        {
            add
            {
                lock (this)
                {
                    if ((this.m_ConnectionPoint == null)) 
                    {
                        this.Init();
                    }
                    global::EspritTools._IToolEvents_SinkHelper tmpSinkHelper = new global::EspritTools._IToolEvents_SinkHelper();
                    int dwCookie;
                    this.m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_OnReorderDelegate = value;
                    this.m_aEventSinkHelpers.Add(tmpSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if ((this.m_aEventSinkHelpers != null)) 
                    {
                        int cnt = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < cnt); i = (i + 1))
                        {
                            global::EspritTools._IToolEvents_SinkHelper tmpSinkHelper = ((global::EspritTools._IToolEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if ((((tmpSinkHelper.m_OnReorderDelegate != null) && tmpSinkHelper.m_OnReorderDelegate.Equals(value))))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                if ((cnt == 1))
                                {
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Only stores the container; no COM call happens until the first subscription. A container
        /// that does not implement IConnectionPointContainer fails here with an
        /// InvalidCastException.
        /// </summary>
        public _IToolEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Detaches remaining sinks through RemoveAllEventSinks, then tells the garbage collector
        /// not to run this object's finalizer.
        /// </summary>
        public void Dispose()
        {
            this.RemoveAllEventSinks();
            global::System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Imported COM interface identified by its GUID. For a ComImport interface the member
    /// declaration order has to match the COM vtable, so members must not be reordered. The DispIds
    /// serve late-bound callers.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((global::System.Runtime.InteropServices.TypeLibTypeFlags)(4288)))]
    [global::System.Runtime.InteropServices.GuidAttribute("E26AEB66-07FB-4986-99F3-5FAB2E63B284")]
    public interface IToolContext
    {
        /// <summary>
        /// Read-only unit setting, returned as an espUnitType value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        global::EspritConstants.espUnitType Unit
        {
            [global::System.Runtime.InteropServices.DispIdAttribute(1)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Returned as an IDispatch pointer wrapped in an object; callers cast it or use late
        /// binding.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        object TechGUI
        {
            [global::System.Runtime.InteropServices.DispIdAttribute(2)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
    }

    /// <summary>
    /// Imported collection interface. It inherits IEnumerable so foreach works on any ITools
    /// reference. Declaration order again has to match the vtable.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((global::System.Runtime.InteropServices.TypeLibTypeFlags)(4288)))]
    [global::System.Runtime.InteropServices.GuidAttribute("915C53D4-E8EC-4585-B5AF-871D1759E4FB")]
    public interface ITools : global::System.Collections.IEnumerable
    {
        /// <summary>
        /// Technology is passed as an IDispatch pointer.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Add([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Technology);
        
        /// <summary>
        /// Index is marshaled as a VARIANT, so any value that converts to a VARIANT can be passed.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Remove([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// DispId -4 is the standard COM enumerator ID. The custom marshaler turns the returned
        /// IEnumVARIANT into a managed IEnumerator, and "new" puts this slot in place of the
        /// inherited IEnumerable.GetEnumerator. The marshaler type string is joined from two
        /// literals and has to stay character-exact for the runtime to load it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((global::System.Runtime.InteropServices.TypeLibFuncFlags)(1)))]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cust" +
            "omMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        new global::System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Takes the file name as a BSTR and returns the loaded object as an IDispatch-backed
        /// object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((global::System.Runtime.InteropServices.TypeLibFuncFlags)(64)))]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object LoadTool2([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Save and LoadTools take only a file name, passed as a BSTR.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Save([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void LoadTools([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Comparer is passed as an IDispatch object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Sort([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Comparer);
        
        /// <summary>
        /// Tools is passed by reference as a SAFEARRAY.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Reorder([global::System.Runtime.InteropServices.InAttribute()] ref global::System.Array Tools);
        
        /// <summary>
        /// Contains and IndexOf both look a tool up by a string id passed as a BSTR.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Contains([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string ToolId);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int IndexOf([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string ToolId);
    }

    /// <summary>
    /// Imported helper interface with the same vtable-order rule as ITools.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("E286B0D4-8BC2-458A-8568-5FD206BF51BD")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((global::System.Runtime.InteropServices.TypeLibTypeFlags)(4288)))]
    public interface IUtility
    {
        /// <summary>
        /// pTool and pAttrs are raw native pointers passed as IntPtr with no marshaling. The caller
        /// must keep what they point to valid for the duration of the call, and pDoc goes across as
        /// IDispatch.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object IToolFromCTool([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pDoc, [global::System.Runtime.InteropServices.InAttribute()] System.IntPtr pTool, [global::System.Runtime.InteropServices.InAttribute()] System.IntPtr pAttrs);
        
        /// <summary>
        /// Document is marked Optional and marshaled as a VARIANT. The result comes back as an
        /// IDispatch-backed object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object CreateTools([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Document);
        
        /// <summary>
        /// GetToolType, GetToolMachine and IsCustom each take an espTechnologyType and return
        /// whatever the COM object reports for it. No mapping happens on the managed side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        global::EspritConstants.espToolType GetToolType([global::System.Runtime.InteropServices.InAttribute()] global::EspritConstants.espTechnologyType eType);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        global::EspritConstants.espMachiningType GetToolMachine([global::System.Runtime.InteropServices.InAttribute()] global::EspritConstants.espTechnologyType eType);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsCustom([global::System.Runtime.InteropServices.InAttribute()] global::EspritConstants.espTechnologyType eType);
    }

    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("EspritTools._IToolEvents\0\0")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(((global::System.Runtime.InteropServices.ClassInterfaceType)(0)))]
    [global::System.Runtime.InteropServices.GuidAttribute("19CD13FE-31F8-421A-9ACF-8C3AC3B5D409")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((global::System.Runtime.InteropServices.TypeLibTypeFlags)(2)))]
    public partial class ToolsClass : global::EspritTools.ITools, global::EspritTools.Tools, _IToolEvents_Event, global::System.Collections.IEnumerable
    {
        /// <summary>
        /// ToolsClass is a ComImport coclass. Its extern InternalCall members have no managed
        /// bodies; the runtime routes each call to the underlying COM object. Each member's DispId
        /// and marshaling must stay identical to the matching ITools member.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Add([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Technology);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Remove([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Same DISPID_NEWENUM and enumerator marshaling as ITools, which lets a ToolsClass be used
        /// directly in foreach.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((global::System.Runtime.InteropServices.TypeLibFuncFlags)(1)))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cust" +
            "omMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern global::System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// LoadTool2, Save, LoadTools, Sort, Reorder, Contains and IndexOf mirror ITools one for
        /// one, down to the DispId.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((global::System.Runtime.InteropServices.TypeLibFuncFlags)(64)))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object LoadTool2([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Save([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void LoadTools([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Sort([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Comparer);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Reorder([global::System.Runtime.InteropServices.InAttribute()] ref global::System.Array Tools);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Contains([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string ToolId);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int IndexOf([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string ToolId);
    }

    /// <summary>
    /// ComImport coclass: constructing it with new asks COM to create the object registered under
    /// this GUID. Creation throws if that class is not registered on the machine.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("3493E549-72D3-411A-B5FC-A15D4FB49E0C")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((global::System.Runtime.InteropServices.TypeLibTypeFlags)(2)))]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(((global::System.Runtime.InteropServices.ClassInterfaceType)(0)))]
    public class UtilityClass : global::EspritTools.IUtility, global::EspritTools.Utility
    {
        /// <summary>
        /// Same contract as IUtility.IToolFromCTool: the two IntPtr arguments are passed through as
        /// raw pointers.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object IToolFromCTool([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pDoc, [global::System.Runtime.InteropServices.InAttribute()] System.IntPtr pTool, [global::System.Runtime.InteropServices.InAttribute()] System.IntPtr pAttrs);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object CreateTools([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Document);
        
        /// <summary>
        /// GetToolType, GetToolMachine and IsCustom forward straight to the COM object under
        /// DispIds 3 to 5.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::EspritConstants.espToolType GetToolType([global::System.Runtime.InteropServices.InAttribute()] global::EspritConstants.espTechnologyType eType);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::EspritConstants.espMachiningType GetToolMachine([global::System.Runtime.InteropServices.InAttribute()] global::EspritConstants.espTechnologyType eType);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsCustom([global::System.Runtime.InteropServices.InAttribute()] global::EspritConstants.espTechnologyType eType);
    }

    /// <summary>
    /// Outgoing interface that the COM source calls by DispId, implemented by
    /// _IToolEvents_SinkHelper. Its DispIds must match what the source sends, or callbacks reach
    /// the wrong method.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("609643F2-6471-4F78-B4F5-DF31C3A21B27")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((global::System.Runtime.InteropServices.TypeLibTypeFlags)(4096)))]
    [global::System.Runtime.InteropServices.InterfaceTypeAttribute(((global::System.Runtime.InteropServices.ComInterfaceType)(2)))]
    public interface _IToolEvents
    {
        
        /// <summary>
        /// Tool arrives as an IDispatch pointer wrapped in an object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnCreate([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Tool);
        
        /// <summary>
        /// OldName comes in as a BSTR and CLCode as a plain int, followed by the tool object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnModify([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string OldName, [global::System.Runtime.InteropServices.InAttribute()] int CLCode, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Tool);
        
        /// <summary>
        /// Same argument shape as OnCreate.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnDelete([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Tool);
        
        /// <summary>
        /// Takes no parameters; the helper forwards it to an argument-less delegate.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnReorder();
    }

    /// <summary>
    /// The four delegates are not exposed to COM. Their parameter lists mirror the _IToolEvents
    /// methods exactly, so the sink helper forwards arguments one for one.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IToolEvents_OnCreateEventHandler([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Tool);

    [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IToolEvents_OnModifyEventHandler([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string OldName, [global::System.Runtime.InteropServices.InAttribute()] int CLCode, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Tool);

    [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IToolEvents_OnDeleteEventHandler([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Tool);

    /// <summary>
    /// Matches the parameterless OnReorder callback.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IToolEvents_OnReorderEventHandler();
}
#pragma warning restore CS1591
