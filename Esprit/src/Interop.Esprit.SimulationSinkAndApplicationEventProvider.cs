/*
 * Bridges COM connection-point events to .NET delegates. _ISimulationEvents_SinkHelper implements
 * the simulation event interface: the COM source calls its methods, and each one forwards its
 * arguments to the matching delegate field when that field is set.
 * _IApplicationEvents_EventProvider exposes application events as .NET events. On the first
 * subscription it finds the connection point on the container given to its constructor. Each add
 * then creates a sink helper, registers it with Advise, and keeps it in a list with its cookie and
 * handler. Each remove finds the helper holding an equal delegate and unregisters it by cookie;
 * removing the only helper releases the connection point and drops the list, so the next add
 * starts again from scratch.
 */
namespace Esprit {
    
    
    /// <summary>
    /// <para></para><para>_ISimulationEvents_SinkHelper Class</para><para/> 
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _ISimulationEvents_SinkHelper : _ISimulationEvents {
        
        /// <summary>
        /// Each m_...Delegate field receives the callback of the same name. While a field is null,
        /// that callback returns without doing anything, so a sink can carry a handler for just one
        /// event and ignore every other callback the source makes.
        /// </summary>
        public _ISimulationEvents_OnSimulateOperationEventHandler m_OnSimulateOperationDelegate;
        
        public _ISimulationEvents_OnBeginEventHandler m_OnBeginDelegate;
        
        public _ISimulationEvents_OnEndEventHandler m_OnEndDelegate;
        
        public _ISimulationEvents_OnStopEventHandler m_OnStopDelegate;
        
        public _ISimulationEvents_OnPauseEventHandler m_OnPauseDelegate;
        
        public _ISimulationEvents_OnPlayEventHandler m_OnPlayDelegate;
        
        public _ISimulationEvents_OnStepEventHandler m_OnStepDelegate;
        
        public _ISimulationEvents_OnMultiStepEventHandler m_OnMultiStepDelegate;
        
        public _ISimulationEvents_OnSimulateToolEventHandler m_OnSimulateToolDelegate;
        
        public _ISimulationEvents_AfterBeginEventHandler m_AfterBeginDelegate;
        
        public _ISimulationEvents_OnCompleteEventHandler m_OnCompleteDelegate;
        
        public _ISimulationEvents_OnOperationStartEventHandler m_OnOperationStartDelegate;
        
        public _ISimulationEvents_OnOperationEndEventHandler m_OnOperationEndDelegate;
        
        public _ISimulationEvents_OnToolCancelEventHandler m_OnToolCancelDelegate;
        
        public _ISimulationEvents_OnStepBackEventHandler m_OnStepBackDelegate;
        
        public _ISimulationEvents_OnMultiStepBackEventHandler m_OnMultiStepBackDelegate;
        
        public _ISimulationEvents_OnSimulateToolPathItemEventHandler m_OnSimulateToolPathItemDelegate;
        
        /// <summary>
        /// Registration cookie for this sink. The constructor sets it to 0; it is the number a
        /// caller passes to IConnectionPoint.Unadvise to end this sink's registration.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The operation arrives as an untyped object and is handed to the delegate unchanged; no
        /// cast or check is made here.
        /// </summary>
        public void OnSimulateOperation(object operation) {
            // Testing for null before invoking avoids a NullReferenceException when no handler is
            // set; the COM caller then sees a normal return.
            if ((m_OnSimulateOperationDelegate != null)) {
                m_OnSimulateOperationDelegate(operation);
            }
        }
        
        /// <summary>
        /// Takes no arguments, so the only effect is running the handler, if any.
        /// </summary>
        public void OnBegin() {
            if ((m_OnBeginDelegate != null)) {
                m_OnBeginDelegate();
            }
        }
        
        /// <summary>
        /// Same null-guarded forwarding as OnBegin, for the end notification.
        /// </summary>
        public void OnEnd() {
            if ((m_OnEndDelegate != null)) {
                m_OnEndDelegate();
            }
        }
        
        /// <summary>
        /// isOverridden is passed by reference straight through to the handler, so an assignment in
        /// the handler reaches the COM caller. For example, if the caller passes false and the
        /// handler sets true, the caller reads true after the return. With no handler the flag
        /// keeps whatever value the caller sent.
        /// </summary>
        public void OnStop(ref bool isOverridden) {
            if ((m_OnStopDelegate != null)) {
                m_OnStopDelegate(ref isOverridden);
            }
        }
        
        /// <summary>
        /// Same by-reference flag pass-through as OnStop: the handler's write to isOverridden is
        /// what the caller sees.
        /// </summary>
        public void OnPause(ref bool isOverridden) {
            if ((m_OnPauseDelegate != null)) {
                m_OnPauseDelegate(ref isOverridden);
            }
        }
        
        /// <summary>
        /// Forwards isOverridden by reference; with no handler the value comes back untouched.
        /// </summary>
        public void OnPlay(ref bool isOverridden) {
            if ((m_OnPlayDelegate != null)) {
                m_OnPlayDelegate(ref isOverridden);
            }
        }
        
        /// <summary>
        /// Forwards isOverridden by reference so a handler can report that it took over this step.
        /// </summary>
        public void OnStep(ref bool isOverridden) {
            if ((m_OnStepDelegate != null)) {
                m_OnStepDelegate(ref isOverridden);
            }
        }
        
        /// <summary>
        /// Forwards isOverridden by reference, exactly like OnStep.
        /// </summary>
        public void OnMultiStep(ref bool isOverridden) {
            if ((m_OnMultiStepDelegate != null)) {
                m_OnMultiStepDelegate(ref isOverridden);
            }
        }
        
        /// <summary>
        /// The tool path is passed as an untyped object; any cast is left to the handler.
        /// </summary>
        public void OnSimulateTool(object toolPath) {
            if ((m_OnSimulateToolDelegate != null)) {
                m_OnSimulateToolDelegate(toolPath);
            }
        }
        
        /// <summary>
        /// Parameterless callback; it runs its handler only when one is assigned.
        /// </summary>
        public void AfterBegin() {
            if ((m_AfterBeginDelegate != null)) {
                m_AfterBeginDelegate();
            }
        }
        
        /// <summary>
        /// Parameterless callback; it is silently ignored when no handler is assigned.
        /// </summary>
        public void OnComplete() {
            if ((m_OnCompleteDelegate != null)) {
                m_OnCompleteDelegate();
            }
        }
        
        /// <summary>
        /// Passes the operation object through unchanged to the start handler.
        /// </summary>
        public void OnOperationStart(object operation) {
            if ((m_OnOperationStartDelegate != null)) {
                m_OnOperationStartDelegate(operation);
            }
        }
        
        /// <summary>
        /// Passes the operation object through unchanged to the end handler.
        /// </summary>
        public void OnOperationEnd(object operation) {
            if ((m_OnOperationEndDelegate != null)) {
                m_OnOperationEndDelegate(operation);
            }
        }
        
        /// <summary>
        /// Passes the tool path object through unchanged to the cancel handler.
        /// </summary>
        public void OnToolCancel(object toolPath) {
            if ((m_OnToolCancelDelegate != null)) {
                m_OnToolCancelDelegate(toolPath);
            }
        }
        
        /// <summary>
        /// isOverridden goes through by reference, so the handler's assignment is returned to the
        /// caller.
        /// </summary>
        public void OnStepBack(ref bool isOverridden) {
            if ((m_OnStepBackDelegate != null)) {
                m_OnStepBackDelegate(ref isOverridden);
            }
        }
        
        /// <summary>
        /// Same by-reference pass-through as OnStepBack.
        /// </summary>
        public void OnMultiStepBack(ref bool isOverridden) {
            if ((m_OnMultiStepBackDelegate != null)) {
                m_OnMultiStepBackDelegate(ref isOverridden);
            }
        }
        
        /// <summary>
        /// Both arguments are forwarded in the same order. lastMove is passed by value, so a
        /// handler that changes it does not affect the caller.
        /// </summary>
        public void OnSimulateToolPathItem(object toolPathItem, int lastMove) {
            if ((m_OnSimulateToolPathItemDelegate != null)) {
                m_OnSimulateToolPathItemDelegate(toolPathItem, lastMove);
            }
        }
        
        /// <summary>
        /// The constructor is internal, so only code in this assembly can create a sink. A new sink
        /// has cookie 0 and no delegates, which makes every callback a no-op until a field is
        /// assigned.
        /// </summary>
        internal _ISimulationEvents_SinkHelper() {
            m_dwCookie = 0;
            m_OnSimulateOperationDelegate = null;
            m_OnBeginDelegate = null;
            m_OnEndDelegate = null;
            m_OnStopDelegate = null;
            m_OnPauseDelegate = null;
            m_OnPlayDelegate = null;
            m_OnStepDelegate = null;
            m_OnMultiStepDelegate = null;
            m_OnSimulateToolDelegate = null;
            m_AfterBeginDelegate = null;
            m_OnCompleteDelegate = null;
            m_OnOperationStartDelegate = null;
            m_OnOperationEndDelegate = null;
            m_OnToolCancelDelegate = null;
            m_OnStepBackDelegate = null;
            m_OnMultiStepBackDelegate = null;
            m_OnSimulateToolPathItemDelegate = null;
        }
    }
    
    internal sealed partial class _IApplicationEvents_EventProvider : _IApplicationEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Container given to the constructor. Init uses it only to look up the connection point,
        /// and this class never releases it.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Sink helpers, one for each handler currently subscribed, across all events. It is null
        /// before the first add and after the last helper is removed; Init replaces it with a new
        /// empty list.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Connection point for the application events interface. Null means it has not been looked
        /// up yet, or was released when the last handler was removed; each add tests this to decide
        /// whether to call Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point and starts an empty helper list. Every call site is inside
        /// an add accessor's lock and only runs while m_ConnectionPoint is null.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            // Interface ID of the event interface to look up, built from 16 bytes in the order the
            // Guid(byte[]) constructor expects.
            System.Guid eventsGuid = new System.Guid(new byte[] { 194, 79, 194, 51, 244, 28, 127, 68, 188, 219, 7, 194, 34, 8, 158, 67 });
            // A failing HRESULT from FindConnectionPoint surfaces as an exception. The throw comes
            // before the assignment below, so m_ConnectionPoint stays null and the next add tries
            // the lookup again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(connectionPoint));
            // The list is created only after the connection point has been found, so a failed
            // lookup leaves both fields as they were.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Subscribing registers a separate COM sink with the connection point for this one
        /// handler; unsubscribing finds that sink by delegate equality and unregisters it.
        /// </summary>
        public event _IApplicationEvents_AfterCommandRunEventHandler AfterCommandRun {
        add {
            // All add and remove accessors lock on the provider instance, because they share
            // m_ConnectionPoint and m_aEventSinkHelpers. Without the lock, two threads could both
            // run Init, or one could remove the last helper while another adds.
            lock (this) {
                // Lazy set-up: the connection point is looked up on the first subscription to any
                // event, not in the constructor.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // A new helper is made for every add, even when the same delegate is added twice.
                // Adding handler h twice gives two helpers and two Advise registrations, so h runs
                // twice per event, and one remove undoes only one of them.
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                // Advise connects the helper to the COM source and returns the cookie. If Advise
                // throws, the helper is never added to the list, so the list holds only registered
                // sinks.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                // The cookie is stored on the helper because remove needs it to Unadvise this
                // exact registration.
                helper.m_dwCookie = cookie;
                // Only this event's delegate field is set; the helper's other callbacks stay
                // no-ops.
                helper.m_AfterCommandRunDelegate = value;
                // The list keeps the helper reachable for later removal and lets its cookie be
                // found again.
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes the first helper whose AfterCommandRun delegate equals the value passed in. A
        // value that was never added matches nothing, and the accessor returns without error.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                // A null list means nothing is subscribed, either because no add has run or
                // because the last handler was already removed, so there is nothing to search.
                if ((this.m_aEventSinkHelpers != null)) {
                    // count is read before any removal. It is used both as the loop bound and to
                    // tell whether the helper being removed is the only one left.
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    // With an empty list the do-while body is skipped entirely; the guard is
                    // needed because a do-while always runs its body at least once.
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Helpers made for other events have this field null and are skipped.
                            // Delegate Equals compares target and method, so a new delegate built
                            // from the same instance method still matches.
                            if (((helper.m_AfterCommandRunDelegate != null) 
                                        && helper.m_AfterCommandRunDelegate.Equals(value))) {
                                // The helper is taken out of the list before Unadvise runs. If
                                // Unadvise throws, the list no longer refers to it.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise with the stored cookie ends the COM source's calls into
                                // this helper.
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count == 1 means this was the only helper for any event. With
                                // count 3, removing one leaves 2 and the connection point is kept;
                                // with count 1 the provider returns to its starting state.
                                if ((count == 1)) {
                                    // ReleaseComObject drops the runtime wrapper's reference to
                                    // the connection point before the field is cleared.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    // Clearing the list together with the connection point keeps
                                    // the two in step: the next add sees a null connection point
                                    // and rebuilds both through Init.
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Only one matching helper is removed per call, which undoes
                                // exactly one add.
                                break;
                            }
                            // Linear scan; because the loop breaks right after RemoveAt, the
                            // shifted indices are never visited.
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Same subscription scheme as AfterCommandRun, but each helper carries only a BeforeQuit
        /// delegate and responds to nothing else.
        /// </summary>
        public event _IApplicationEvents_BeforeQuitEventHandler BeforeQuit {
        add {
            lock (this) {
                // After a full teardown by the last remove, an add here calls Init again and gets
                // a fresh connection point and list.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                // Each Advise returns its own cookie, so two helpers holding the same delegate can
                // still be unregistered separately.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The handler is stored after Advise returns; the helper's delegate fields start
                // out null.
                helper.m_BeforeQuitDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one BeforeQuit subscription. A remove made after the list was cleared does
        // nothing, because the null check below fails.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                // Because the list is shared, a BeforeQuit remove still has to step past helpers
                // registered for other events.
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // The null test must come first: other events' helpers have a null
                            // BeforeQuit field, and calling Equals on it would throw.
                            if (((helper.m_BeforeQuitDelegate != null) 
                                        && helper.m_BeforeQuitDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Releasing happens only when this was the sole helper. If
                                // BeforeQuit handlers are gone but others remain, the connection
                                // point stays open.
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Same scheme again, storing the handler in m_BeforeCommandRunDelegate.
        /// </summary>
        public event _IApplicationEvents_BeforeCommandRunEventHandler BeforeCommandRun {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // One helper per subscription also means one COM registration per subscription;
                // three handlers on this event give three Advise calls.
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_BeforeCommandRunDelegate = value;
                // Helpers are appended, so removal searches in the order handlers were added and
                // takes the earliest match.
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes the earliest-added helper whose BeforeCommandRun delegate equals the value.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A delegate combined from several methods equals only an equal
                            // combined delegate, so removing one part of it finds no match.
                            if (((helper.m_BeforeCommandRunDelegate != null) 
                                        && helper.m_BeforeCommandRunDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // With count read before RemoveAt, this test sees how many helpers
                                // existed before this removal.
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Subscribes the handler through its own helper, with the handler held in
        /// m_AfterDocumentOpenDelegate.
        /// </summary>
        public event _IApplicationEvents_AfterDocumentOpenEventHandler AfterDocumentOpen {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                // Advise is called on the connection point shared by every application event, so
                // helpers for all events register with the same source.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_AfterDocumentOpenDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one AfterDocumentOpen subscription, found by delegate equality.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            // The cast to _IApplicationEvents_SinkHelper holds because the add
                            // accessors put only that type in the list.
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_AfterDocumentOpenDelegate != null) 
                                        && helper.m_AfterDocumentOpenDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Example: one AfterDocumentOpen handler and one OnError handler
                                // make count 2, so removing the first keeps the connection;
                                // removing the second then sees count 1 and tears down.
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Subscribes the handler through its own helper, with the handler held in
        /// m_AfterNewDocumentOpenDelegate.
        /// </summary>
        public event _IApplicationEvents_AfterNewDocumentOpenEventHandler AfterNewDocumentOpen {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Only this field is set, which keeps a new-document notification from reaching
                // helpers for other events.
                helper.m_AfterNewDocumentOpenDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one AfterNewDocumentOpen subscription; helpers for the separate
        // AfterDocumentOpen event are not matched.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_AfterNewDocumentOpenDelegate != null) 
                                        && helper.m_AfterNewDocumentOpenDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // The teardown test depends on the total number of helpers, not
                                // just the number for this event.
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Subscribes the handler through its own helper, with the handler held in
        /// m_AfterTemplateOpenDelegate.
        /// </summary>
        public event _IApplicationEvents_AfterTemplateOpenEventHandler AfterTemplateOpen {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // A null value is stored as given; that helper stays registered but its callback
                // does nothing.
                helper.m_AfterTemplateOpenDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one AfterTemplateOpen subscription. A null value never matches, because the loop
        // skips helpers whose field is null.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_AfterTemplateOpenDelegate != null) 
                                        && helper.m_AfterTemplateOpenDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // When this is the last helper, releasing here also means the next
                                // subscription repeats the FindConnectionPoint lookup.
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Subscribes the handler through its own helper, with the handler held in
        /// m_AfterDocumentCloseDelegate.
        /// </summary>
        public event _IApplicationEvents_AfterDocumentCloseEventHandler AfterDocumentClose {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_AfterDocumentCloseDelegate = value;
                // The helper is added to the list only after a successful Advise and cookie
                // assignment.
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one AfterDocumentClose subscription.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_AfterDocumentCloseDelegate != null) 
                                        && helper.m_AfterDocumentCloseDelegate.Equals(value))) {
                                // Index order matters here: removal happens at the matched index,
                                // and the loop stops at once.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Subscribes the handler through its own helper, with the handler held in
        /// m_OnErrorDelegate.
        /// </summary>
        public event _IApplicationEvents_OnErrorEventHandler OnError {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The helper's callback for this event runs the stored handler with whatever
                // arguments the COM source supplies.
                helper.m_OnErrorDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one OnError subscription; other OnError handlers added separately keep their own
        // helpers and stay registered.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_OnErrorDelegate != null) 
                                        && helper.m_OnErrorDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // If this were the only helper, the connection point is released
                                // and both shared fields are cleared.
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Subscribes the handler through its own helper, with the handler held in
        /// m_OnMessageBoxDelegate.
        /// </summary>
        public event _IApplicationEvents_OnMessageBoxEventHandler OnMessageBox {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // As with every event here, one helper holds one handler, so handler count equals
                // helper count.
                helper.m_OnMessageBoxDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one OnMessageBox subscription.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_OnMessageBoxDelegate != null) 
                                        && helper.m_OnMessageBoxDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Teardown waits for the last helper of any event, so this event's
                                // removal alone does not end the connection unless nothing else is
                                // subscribed.
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Subscribes the handler through its own helper, with the handler held in
        /// m_BeforePromptDisplayedDelegate.
        /// </summary>
        public event _IApplicationEvents_BeforePromptDisplayedEventHandler BeforePromptDisplayed {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The delegate is set after the cookie, matching the order used by every other add
                // accessor.
                helper.m_BeforePromptDisplayedDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one BeforePromptDisplayed subscription.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_BeforePromptDisplayedDelegate != null) 
                                        && helper.m_BeforePromptDisplayedDelegate.Equals(value))) {
                                // Removal from the list and Unadvise happen under the same lock,
                                // so no add can run in between.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Subscribes the handler through its own helper, with the handler held in
        /// m_BeforeHelpDisplayedDelegate.
        /// </summary>
        public event _IApplicationEvents_BeforeHelpDisplayedEventHandler BeforeHelpDisplayed {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Only this field is assigned; the helper ignores every other callback.
                helper.m_BeforeHelpDisplayedDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one BeforeHelpDisplayed subscription.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_BeforeHelpDisplayedDelegate != null) 
                                        && helper.m_BeforeHelpDisplayedDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // On the last removal the list is set to null, not emptied, which
                                // is what makes later removes return early.
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Subscribes the handler through its own helper, with the handler held in
        /// m_BeforeToolTipDisplayedDelegate.
        /// </summary>
        public event _IApplicationEvents_BeforeToolTipDisplayedEventHandler BeforeToolTipDisplayed {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The helper keeps the delegate reachable, so the handler's target object lives as
                // long as the subscription does.
                helper.m_BeforeToolTipDisplayedDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one BeforeToolTipDisplayed subscription.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_BeforeToolTipDisplayedDelegate != null) 
                                        && helper.m_BeforeToolTipDisplayedDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Same last-helper teardown as the other events; the check uses
                                // the count read before removal.
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Subscribes the handler through its own helper, with the handler held in
        /// m_AfterToolBarResetDelegate.
        /// </summary>
        public event _IApplicationEvents_AfterToolBarResetEventHandler AfterToolBarReset {
        add {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _IApplicationEvents_SinkHelper helper = new _IApplicationEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The stored delegate runs whenever the COM source calls this helper's
                // toolbar-reset callback.
                helper.m_AfterToolBarResetDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        // Removes one AfterToolBarReset subscription, found by delegate equality.
        remove {
            _IApplicationEvents_SinkHelper helper;
            int count;
            lock (this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count)) {
                        do {
                            helper = ((_IApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_AfterToolBarResetDelegate != null) 
                                        && helper.m_AfterToolBarResetDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // If this helper was the only one left, the connection point is
                                // released and the list dropped, returning the provider to the
                                // state its constructor left it in.
                                if ((count == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
        }
        }
        
        /// <summary>
        /// Only stores the container; no connection is made until the first handler is added. The
        /// cast asks the object for IConnectionPointContainer and throws InvalidCastException if it
        /// does not implement it.
        /// </summary>
        public _IApplicationEvents_EventProvider(object connectionPointContainer) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        public void Dispose() {
            // Invokes Finalize on this instance through reflection. The call goes through the
            // virtual slot, so it runs the most derived Finalize the object has.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Tells the garbage collector not to run the finalizer again after it has just been
            // invoked directly.
            System.GC.SuppressFinalize(this);
        }
    }
}
