namespace Esprit {
    
    
    
    internal sealed partial class _INCCodeEvents_EventProvider : _INCCodeEvents_Event, System.IDisposable {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Create an IConnectionPoint from the current IConnectionPointContainer by passing in the 
        /// GUID of the COM event interface. IConnectionPointContainer is then responsible for 
        /// finding the right IConnectionPoint. After we have the IConnectionPoint reference we create 
        /// an advise sink that will direct callbacks to our .NET event handlers.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            // This GUID names the COM event interface whose connection point is requested. It is
            // shared by both events, so OnExecute and OnCreateNCOutput handlers all advise on the
            // same connection point.
            System.Guid tempGuid = new System.Guid(new byte[] { 69, 189, 118, 0, 45, 91, 63, 74, 170, 142, 7, 137, 217, 16, 249, 85 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempConnectionPoint);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(tempConnectionPoint));
            // A fresh list on every Init means helpers from an earlier, released connection are
            // never carried over.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Adds a new event to the event sink. 
        /// 1. Check if we've already created IConnectionPoint - if not, call our Init function (done only once)
        /// 2. Create a new helper object. A helper holds the .NET delegate and the event cookie returned by Advise.
        /// 3. Cache the helper in the m_aEventSinkHelpers collection.
        /// </summary>
        public event _INCCodeEvents_OnExecuteEventHandler OnExecute {
        add {
            // Locking on this makes add and remove run one at a time, so Init runs once per
            // connection and the helper list is never changed by two threads at once.
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _INCCodeEvents_SinkHelper eventSinkHelper = new _INCCodeEvents_SinkHelper();
                int eventCookie = 0;
                // If Advise throws, the helper is never added to the list, so the cache holds only
                // helpers that have a live cookie.
                this.m_ConnectionPoint.Advise(eventSinkHelper, out eventCookie);
                eventSinkHelper.m_dwCookie = eventCookie;
                eventSinkHelper.m_OnExecuteDelegate = value;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Remove an existing .NET event delegate:
        /// 1. Loop through existing helper cache the m_aEventSinkHelpers and look for a delegate match
        /// 2. If we find a match we remove the helper from the cache so the delegate gets released
        /// </summary>
        remove {
            System.Threading.Monitor.Enter(this);
            try {
                // The list is null before the first add and again after the last remove, so
                // removing a handler at either point does nothing.
                if ((this.m_aEventSinkHelpers != null)) {
                    // The count is read once; this is safe only because the loop breaks right
                    // after a removal.
                    int itemCount = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < itemCount); i = (i + 1)) {
                        _INCCodeEvents_SinkHelper eventSinkHelper = ((_INCCodeEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Only the first matching helper is removed, so a handler added twice
                        // needs two removes.
                        if (((eventSinkHelper.m_OnExecuteDelegate != null) 
                                    && eventSinkHelper.m_OnExecuteDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // The count taken before RemoveAt covers helpers of both events. A
                            // count above 1 means other sinks still use the connection point, so
                            // it stays open.
                            if ((itemCount > 1)) {
                                break;
                            }
                            // The last sink is gone. Releasing the connection point and clearing
                            // both fields makes the next add call Init again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        }
        /// <summary>
        /// Adds a new event to the event sink. 
        /// 1. Check if we've already created IConnectionPoint - if not, call our Init function (done only once)
        /// 2. Create a new helper object. A helper holds the .NET delegate and the event cookie returned by Advise.
        /// 3. Cache the helper in the m_aEventSinkHelpers collection.
        /// </summary>
        public event _INCCodeEvents_OnCreateNCOutputEventHandler OnCreateNCOutput {
        add {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _INCCodeEvents_SinkHelper eventSinkHelper = new _INCCodeEvents_SinkHelper();
                int eventCookie = 0;
                this.m_ConnectionPoint.Advise(eventSinkHelper, out eventCookie);
                eventSinkHelper.m_dwCookie = eventCookie;
                eventSinkHelper.m_OnCreateNCOutputDelegate = value;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Remove an existing .NET event delegate:
        /// 1. Loop through existing helper cache the m_aEventSinkHelpers and look for a delegate match
        /// 2. If we find a match we remove the helper from the cache so the delegate gets released
        /// </summary>
        remove {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int itemCount = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < itemCount); i = (i + 1)) {
                        _INCCodeEvents_SinkHelper eventSinkHelper = ((_INCCodeEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((eventSinkHelper.m_OnCreateNCOutputDelegate != null) 
                                    && eventSinkHelper.m_OnCreateNCOutputDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if ((itemCount > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        }
        /// <summary>
        /// Constructor - save IConnectionPointContainer that is used to establish connection between 
        /// the COM event interface and the .NET delegate
        /// </summary>
        public _INCCodeEvents_EventProvider(object container) {
            // The cast throws here if the object does not implement IConnectionPointContainer, so
            // a bad container fails at construction, not at the first add.
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        public void Dispose() {
            // This runs Finalize through reflection, and SuppressFinalize then stops the runtime
            // from running it a second time.
            this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
