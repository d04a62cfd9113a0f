/*
 * Connects the connection-point events of COM objects to .NET events. Each *_Event interface lists
 * the .NET events for one source interface and, through ComEventInterface, names the provider
 * class that advises and unadvises sinks for them. The wrapper classes declare the same events as
 * extern members, and two setup classes share one delegate set. Teardown runs one way: a
 * provider's finalizer calls its RemoveAllEventSinks. That method locks the provider and passes
 * its connection point, its sink list and a cookie reader to EventSinks.RemoveAll, then nulls both
 * fields so any later call does nothing.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    // The event interfaces of the coclasses (one event per method of the source interface), the
    // events of the classes that implement them, and the teardown of the event providers that
    // Dispose and the finalizer run.

    internal static class EventSinks
    {
        /// <summary>
        /// Unadvises every sink still attached and releases the connection point. An error from a
        /// host already gone is ignored, as the provider is being torn down.
        /// </summary>
        internal static void RemoveAll(IConnectionPoint point, ArrayList sinks, Func<object, int> cookie)
        {
            // A null point means the provider has nothing to detach. RemoveAllEventSinks nulls its
            // fields after the first run, so when teardown runs twice (for example Dispose, then
            // the finalizer), the second call stops here before it touches the sink list.
            if (point == null)
                return;
            // One try wraps the whole loop and the release. If Unadvise throws for the second of
            // three sinks, control goes straight to the empty catch. The third sink is then not
            // unadvised and ReleaseComObject is not reached.
            try
            {
                // Each element of sinks goes to the caller's cookie delegate, which casts it to
                // that provider's sink helper type and reads m_dwCookie, the value Unadvise needs
                // to detach that one sink. A cast that fails throws into the catch below.
                foreach (object sink in sinks)
                    point.Unadvise(cookie(sink));
                // The release comes after the loop because every Unadvise call goes through this
                // same wrapper. Releasing it first would leave the later Unadvise calls calling
                // through a released COM object.
                Marshal.ReleaseComObject(point);
            }
            catch (Exception)
            {
            }
        }
    }

    /// <summary>
    /// ComEventInterface pairs this interface with the _IApplicationEvents source interface and
    /// with _IApplicationEvents_EventProvider, which adds and removes handlers as sinks on the
    /// connection point. ComVisible(false) keeps the interface hidden from COM clients.
    /// </summary>
    [ComEventInterface(typeof(_IApplicationEvents), typeof(_IApplicationEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IApplicationEvents_Event
    {
        event _IApplicationEvents_AfterCommandRunEventHandler AfterCommandRun;
        event _IApplicationEvents_AfterDocumentOpenEventHandler AfterDocumentOpen;
        event _IApplicationEvents_AfterDocumentCloseEventHandler AfterDocumentClose;
        event _IApplicationEvents_AfterNewDocumentOpenEventHandler AfterNewDocumentOpen;
        event _IApplicationEvents_AfterTemplateOpenEventHandler AfterTemplateOpen;
        event _IApplicationEvents_AfterToolBarResetEventHandler AfterToolBarReset;
        event _IApplicationEvents_BeforeCommandRunEventHandler BeforeCommandRun;
        event _IApplicationEvents_BeforeHelpDisplayedEventHandler BeforeHelpDisplayed;
        event _IApplicationEvents_BeforePromptDisplayedEventHandler BeforePromptDisplayed;
        event _IApplicationEvents_BeforeQuitEventHandler BeforeQuit;
        event _IApplicationEvents_BeforeToolTipDisplayedEventHandler BeforeToolTipDisplayed;
        event _IApplicationEvents_OnErrorEventHandler OnError;
        event _IApplicationEvents_OnMessageBoxEventHandler OnMessageBox;
    }

    /// <summary>
    /// The delegate types all carry the _ICadFilesEvents prefix. A handler written for OnCreate or
    /// OnModify of another interface in this file does not match these events, even though the
    /// event names repeat.
    /// </summary>
    [ComEventInterface(typeof(_ICadFilesEvents), typeof(_ICadFilesEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _ICadFilesEvents_Event
    {
        event _ICadFilesEvents_AfterRemoveEventHandler AfterRemove;
        event _ICadFilesEvents_AfterUpdateEventHandler AfterUpdate;
        event _ICadFilesEvents_BeforeRemoveEventHandler BeforeRemove;
        event _ICadFilesEvents_BeforeUpdateEventHandler BeforeUpdate;
        event _ICadFilesEvents_OnCreateEventHandler OnCreate;
        event _ICadFilesEvents_OnModifyEventHandler OnModify;
    }

    /// <summary>
    /// Subscriptions through this interface reach _IDocumentEvents_EventProvider, whose teardown
    /// appears near the end of the file. Print and save each have separate Before and After events,
    /// so a handler on one sees nothing of the other.
    /// </summary>
    [ComEventInterface(typeof(_IDocumentEvents), typeof(_IDocumentEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IDocumentEvents_Event
    {
        event _IDocumentEvents_AfterDocumentPrintEventHandler AfterDocumentPrint;
        event _IDocumentEvents_AfterDocumentSaveEventHandler AfterDocumentSave;
        event _IDocumentEvents_OnActiveSelectionSetChangedEventHandler OnActiveSelectionSetChanged;
        event _IDocumentEvents_OnActiveWorkCoordinateChangedEventHandler OnActiveWorkCoordinateChanged;
        event _IDocumentEvents_BeforeDocumentCloseEventHandler BeforeDocumentClose;
        event _IDocumentEvents_BeforeDocumentPrintEventHandler BeforeDocumentPrint;
        event _IDocumentEvents_BeforeDocumentSaveEventHandler BeforeDocumentSave;
        event _IDocumentEvents_OnDocumentMergeEventHandler OnDocumentMerge;
        event _IDocumentEvents_OnDigitizeEventHandler OnDigitize;
        event _IDocumentEvents_OnDigitizeAbortEventHandler OnDigitizeAbort;
        event _IDocumentEvents_OnMachineModeChangeEventHandler OnMachineModeChange;
        event _IDocumentEvents_OnRefreshEventHandler OnRefresh;
        event _IDocumentEvents_OnLeftMouseClickEventHandler OnLeftMouseClick;
    }

    /// <summary>
    /// The source interface here is _IGraphicEvents, while the class that exposes these events is
    /// GraphicsCollectionClass. The two names differ, so search by delegate type rather than by
    /// class name.
    /// </summary>
    [ComEventInterface(typeof(_IGraphicEvents), typeof(_IGraphicEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IGraphicEvents_Event
    {
        event _IGraphicEvents_OnCreateEventHandler OnCreate;
        event _IGraphicEvents_OnModifyEventHandler OnModify;
        event _IGraphicEvents_OnDeleteEventHandler OnDelete;
        event _IGraphicEvents_OnFiredProgrammableEventEventHandler OnFiredProgrammableEvent;
    }

    /// <summary>
    /// Group events go through _IGroupEvents_EventProvider. OnAdd and OnRemove reuse names found in
    /// the selection set interface but have their own delegate types, so handlers cannot be shared
    /// between the two.
    /// </summary>
    [ComEventInterface(typeof(_IGroupEvents), typeof(_IGroupEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IGroupEvents_Event
    {
        event _IGroupEvents_BeforeDeleteEventHandler BeforeDelete;
        event _IGroupEvents_AfterDeleteEventHandler AfterDelete;
        event _IGroupEvents_OnChangedEventHandler OnChanged;
        event _IGroupEvents_OnRemoveEventHandler OnRemove;
        event _IGroupEvents_OnAddEventHandler OnAdd;
    }

    /// <summary>
    /// This interface has only one event, but it still has its own provider, connection point and
    /// sink list, torn down the same way as the larger interfaces.
    /// </summary>
    [ComEventInterface(typeof(_IGUIEvents), typeof(_IGUIEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IGUIEvents_Event
    {
        event _IGUIEvents_BeforeWorkCoordinateEditEventHandler BeforeWorkCoordinateEdit;
    }

    /// <summary>
    /// This is the only event interface here that two classes expose. LatheMachineSetupClass and
    /// MillMachineSetupClass both declare OnModify with _IMachineSetupEvents_OnModifyEventHandler.
    /// </summary>
    [ComEventInterface(typeof(_IMachineSetupEvents), typeof(_IMachineSetupEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IMachineSetupEvents_Event
    {
        event _IMachineSetupEvents_OnModifyEventHandler OnModify;
    }

    /// <summary>
    /// The two NC code events are advised through _INCCodeEvents_EventProvider. Their delegate
    /// types are unique to this source interface.
    /// </summary>
    [ComEventInterface(typeof(_INCCodeEvents), typeof(_INCCodeEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _INCCodeEvents_Event
    {
        event _INCCodeEvents_OnExecuteEventHandler OnExecute;
        event _INCCodeEvents_OnCreateNCOutputEventHandler OnCreateNCOutput;
    }

    /// <summary>
    /// The operation interface covers reordering, rebuilding, rule processing, tool path changes
    /// and Clfile output. Its ten events all route through _IOperationEvents_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(_IOperationEvents), typeof(_IOperationEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IOperationEvents_Event
    {
        event _IOperationEvents_OnReorderEventHandler OnReorder;
        event _IOperationEvents_BeforeRebuildEventHandler BeforeRebuild;
        event _IOperationEvents_AfterRebuildEventHandler AfterRebuild;
        event _IOperationEvents_RebuildEventHandler Rebuild;
        event _IOperationEvents_BeforeReorderEventHandler BeforeReorder;
        event _IOperationEvents_AfterReorderEventHandler AfterReorder;
        event _IOperationEvents_ProcessRulesEventHandler ProcessRules;
        event _IOperationEvents_OnToolPathChangedEventHandler OnToolPathChanged;
        event _IOperationEvents_BeforeClfileOutputEventHandler BeforeClfileOutput;
        event _IOperationEvents_AfterClfileOutputEventHandler AfterClfileOutput;
    }

    /// <summary>
    /// Selection set events go to _ISelectionSetEvents_EventProvider. They are separate from the
    /// document's OnActiveSelectionSetChanged, which sits on the document interface.
    /// </summary>
    [ComEventInterface(typeof(_ISelectionSetEvents), typeof(_ISelectionSetEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _ISelectionSetEvents_Event
    {
        event _ISelectionSetEvents_OnRemoveEventHandler OnRemove;
        event _ISelectionSetEvents_OnAddEventHandler OnAdd;
        event _ISelectionSetEvents_OnAbortEventHandler OnAbort;
    }

    /// <summary>
    /// With seventeen events, this is the largest interface here. Stepping forward and back each
    /// have separate single and multi-step events, each with its own delegate type.
    /// </summary>
    [ComEventInterface(typeof(_ISimulationEvents), typeof(_ISimulationEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _ISimulationEvents_Event
    {
        event _ISimulationEvents_OnSimulateOperationEventHandler OnSimulateOperation;
        event _ISimulationEvents_OnBeginEventHandler OnBegin;
        event _ISimulationEvents_OnEndEventHandler OnEnd;
        event _ISimulationEvents_OnStopEventHandler OnStop;
        event _ISimulationEvents_OnPauseEventHandler OnPause;
        event _ISimulationEvents_OnPlayEventHandler OnPlay;
        event _ISimulationEvents_OnStepEventHandler OnStep;
        event _ISimulationEvents_OnMultiStepEventHandler OnMultiStep;
        event _ISimulationEvents_OnSimulateToolEventHandler OnSimulateTool;
        event _ISimulationEvents_AfterBeginEventHandler AfterBegin;
        event _ISimulationEvents_OnCompleteEventHandler OnComplete;
        event _ISimulationEvents_OnOperationStartEventHandler OnOperationStart;
        event _ISimulationEvents_OnOperationEndEventHandler OnOperationEnd;
        event _ISimulationEvents_OnToolCancelEventHandler OnToolCancel;
        event _ISimulationEvents_OnStepBackEventHandler OnStepBack;
        event _ISimulationEvents_OnMultiStepBackEventHandler OnMultiStepBack;
        event _ISimulationEvents_OnSimulateToolPathItemEventHandler OnSimulateToolPathItem;
    }

    /// <summary>
    /// Stock automation events follow a calculation through start, progress, end, abort and error,
    /// and also report a mode change or a needed recalculation. All of them use
    /// _IStockAutomationEvents_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(_IStockAutomationEvents), typeof(_IStockAutomationEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IStockAutomationEvents_Event
    {
        event _IStockAutomationEvents_OnCalculationStartEventHandler OnCalculationStart;
        event _IStockAutomationEvents_OnCalculationEndEventHandler OnCalculationEnd;
        event _IStockAutomationEvents_OnCalculationAbortEventHandler OnCalculationAbort;
        event _IStockAutomationEvents_OnCalculationErrorEventHandler OnCalculationError;
        event _IStockAutomationEvents_OnCalculationProgressEventHandler OnCalculationProgress;
        event _IStockAutomationEvents_OnNeedsRecalculationEventHandler OnNeedsRecalculation;
        event _IStockAutomationEvents_OnModeChangeEventHandler OnModeChange;
    }

    /// <summary>
    /// The sync events share the names OnReorder, OnCreate, OnDelete and OnModify with other
    /// interfaces, but they bind only to the _ISyncsEvents delegate types.
    /// </summary>
    [ComEventInterface(typeof(_ISyncsEvents), typeof(_ISyncsEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _ISyncsEvents_Event
    {
        event _ISyncsEvents_OnReorderEventHandler OnReorder;
        event _ISyncsEvents_OnCreateEventHandler OnCreate;
        event _ISyncsEvents_OnDeleteEventHandler OnDelete;
        event _ISyncsEvents_OnModifyEventHandler OnModify;
    }

    public partial class ApplicationClass
    {
        /// <summary>
        /// These events are declared extern, so C# supplies no add or remove bodies for them. Their
        /// names and delegate types repeat _IApplicationEvents_Event one for one, and virtual lets
        /// a derived class override them.
        /// </summary>
        public virtual extern event _IApplicationEvents_AfterCommandRunEventHandler AfterCommandRun;
        public virtual extern event _IApplicationEvents_AfterDocumentOpenEventHandler AfterDocumentOpen;
        public virtual extern event _IApplicationEvents_AfterDocumentCloseEventHandler AfterDocumentClose;
        public virtual extern event _IApplicationEvents_AfterNewDocumentOpenEventHandler AfterNewDocumentOpen;
        public virtual extern event _IApplicationEvents_AfterTemplateOpenEventHandler AfterTemplateOpen;
        public virtual extern event _IApplicationEvents_AfterToolBarResetEventHandler AfterToolBarReset;
        public virtual extern event _IApplicationEvents_BeforeCommandRunEventHandler BeforeCommandRun;
        public virtual extern event _IApplicationEvents_BeforeHelpDisplayedEventHandler BeforeHelpDisplayed;
        public virtual extern event _IApplicationEvents_BeforePromptDisplayedEventHandler BeforePromptDisplayed;
        public virtual extern event _IApplicationEvents_BeforeQuitEventHandler BeforeQuit;
        public virtual extern event _IApplicationEvents_BeforeToolTipDisplayedEventHandler BeforeToolTipDisplayed;
        public virtual extern event _IApplicationEvents_OnErrorEventHandler OnError;
        public virtual extern event _IApplicationEvents_OnMessageBoxEventHandler OnMessageBox;
    }

    public partial class CadFilesClass
    {
        /// <summary>
        /// The events repeat _ICadFilesEvents_Event exactly. A new event added to one list needs
        /// the same name and delegate type in the other.
        /// </summary>
        public virtual extern event _ICadFilesEvents_AfterRemoveEventHandler AfterRemove;
        public virtual extern event _ICadFilesEvents_AfterUpdateEventHandler AfterUpdate;
        public virtual extern event _ICadFilesEvents_BeforeRemoveEventHandler BeforeRemove;
        public virtual extern event _ICadFilesEvents_BeforeUpdateEventHandler BeforeUpdate;
        public virtual extern event _ICadFilesEvents_OnCreateEventHandler OnCreate;
        public virtual extern event _ICadFilesEvents_OnModifyEventHandler OnModify;
    }

    public partial class DocumentClass
    {
        /// <summary>
        /// These extern declarations mirror the thirteen events of _IDocumentEvents_Event in the
        /// same order, each with its _IDocumentEvents delegate type.
        /// </summary>
        public virtual extern event _IDocumentEvents_AfterDocumentPrintEventHandler AfterDocumentPrint;
        public virtual extern event _IDocumentEvents_AfterDocumentSaveEventHandler AfterDocumentSave;
        public virtual extern event _IDocumentEvents_OnActiveSelectionSetChangedEventHandler OnActiveSelectionSetChanged;
        public virtual extern event _IDocumentEvents_OnActiveWorkCoordinateChangedEventHandler OnActiveWorkCoordinateChanged;
        public virtual extern event _IDocumentEvents_BeforeDocumentCloseEventHandler BeforeDocumentClose;
        public virtual extern event _IDocumentEvents_BeforeDocumentPrintEventHandler BeforeDocumentPrint;
        public virtual extern event _IDocumentEvents_BeforeDocumentSaveEventHandler BeforeDocumentSave;
        public virtual extern event _IDocumentEvents_OnDocumentMergeEventHandler OnDocumentMerge;
        public virtual extern event _IDocumentEvents_OnDigitizeEventHandler OnDigitize;
        public virtual extern event _IDocumentEvents_OnDigitizeAbortEventHandler OnDigitizeAbort;
        public virtual extern event _IDocumentEvents_OnMachineModeChangeEventHandler OnMachineModeChange;
        public virtual extern event _IDocumentEvents_OnRefreshEventHandler OnRefresh;
        public virtual extern event _IDocumentEvents_OnLeftMouseClickEventHandler OnLeftMouseClick;
    }

    public partial class GraphicsCollectionClass
    {
        /// <summary>
        /// This class is where the _IGraphicEvents delegates surface, under the same event names
        /// that _IGraphicEvents_Event uses.
        /// </summary>
        public virtual extern event _IGraphicEvents_OnCreateEventHandler OnCreate;
        public virtual extern event _IGraphicEvents_OnModifyEventHandler OnModify;
        public virtual extern event _IGraphicEvents_OnDeleteEventHandler OnDelete;
        public virtual extern event _IGraphicEvents_OnFiredProgrammableEventEventHandler OnFiredProgrammableEvent;
    }

    public partial class GroupClass
    {
        /// <summary>
        /// These match _IGroupEvents_Event member for member. The extern accessors mean no handler
        /// storage is declared in this part of the class.
        /// </summary>
        public virtual extern event _IGroupEvents_BeforeDeleteEventHandler BeforeDelete;
        public virtual extern event _IGroupEvents_AfterDeleteEventHandler AfterDelete;
        public virtual extern event _IGroupEvents_OnChangedEventHandler OnChanged;
        public virtual extern event _IGroupEvents_OnRemoveEventHandler OnRemove;
        public virtual extern event _IGroupEvents_OnAddEventHandler OnAdd;
    }

    public partial class GUIClass
    {
        /// <summary>
        /// The class's single event uses the one delegate type of the GUI source interface.
        /// </summary>
        public virtual extern event _IGUIEvents_BeforeWorkCoordinateEditEventHandler BeforeWorkCoordinateEdit;
    }

    public partial class LatheMachineSetupClass
    {
        /// <summary>
        /// This uses the same delegate type as MillMachineSetupClass.OnModify, so one handler
        /// method can be subscribed on both machine setup classes.
        /// </summary>
        public virtual extern event _IMachineSetupEvents_OnModifyEventHandler OnModify;
    }

    public partial class MillMachineSetupClass
    {
        /// <summary>
        /// This is the mill counterpart of the lathe class's OnModify, declared with the identical
        /// _IMachineSetupEvents delegate.
        /// </summary>
        public virtual extern event _IMachineSetupEvents_OnModifyEventHandler OnModify;
    }

    public partial class NCCodeClass
    {
        /// <summary>
        /// Both events mirror _INCCodeEvents_Event and take its delegate types.
        /// </summary>
        public virtual extern event _INCCodeEvents_OnExecuteEventHandler OnExecute;
        public virtual extern event _INCCodeEvents_OnCreateNCOutputEventHandler OnCreateNCOutput;
    }

    public partial class OperationsClass
    {
        /// <summary>
        /// These are the ten operation events, in the order of _IOperationEvents_Event. Rebuild
        /// stands apart from BeforeRebuild and AfterRebuild as its own event.
        /// </summary>
        public virtual extern event _IOperationEvents_OnReorderEventHandler OnReorder;
        public virtual extern event _IOperationEvents_BeforeRebuildEventHandler BeforeRebuild;
        public virtual extern event _IOperationEvents_AfterRebuildEventHandler AfterRebuild;
        public virtual extern event _IOperationEvents_RebuildEventHandler Rebuild;
        public virtual extern event _IOperationEvents_BeforeReorderEventHandler BeforeReorder;
        public virtual extern event _IOperationEvents_AfterReorderEventHandler AfterReorder;
        public virtual extern event _IOperationEvents_ProcessRulesEventHandler ProcessRules;
        public virtual extern event _IOperationEvents_OnToolPathChangedEventHandler OnToolPathChanged;
        public virtual extern event _IOperationEvents_BeforeClfileOutputEventHandler BeforeClfileOutput;
        public virtual extern event _IOperationEvents_AfterClfileOutputEventHandler AfterClfileOutput;
    }

    public partial class SelectionSetClass
    {
        /// <summary>
        /// These mirror the three members of _ISelectionSetEvents_Event.
        /// </summary>
        public virtual extern event _ISelectionSetEvents_OnRemoveEventHandler OnRemove;
        public virtual extern event _ISelectionSetEvents_OnAddEventHandler OnAdd;
        public virtual extern event _ISelectionSetEvents_OnAbortEventHandler OnAbort;
    }

    public partial class SimulationClass
    {
        /// <summary>
        /// These are the seventeen simulation events, each paired with its _ISimulationEvents
        /// delegate type as in _ISimulationEvents_Event.
        /// </summary>
        public virtual extern event _ISimulationEvents_OnSimulateOperationEventHandler OnSimulateOperation;
        public virtual extern event _ISimulationEvents_OnBeginEventHandler OnBegin;
        public virtual extern event _ISimulationEvents_OnEndEventHandler OnEnd;
        public virtual extern event _ISimulationEvents_OnStopEventHandler OnStop;
        public virtual extern event _ISimulationEvents_OnPauseEventHandler OnPause;
        public virtual extern event _ISimulationEvents_OnPlayEventHandler OnPlay;
        public virtual extern event _ISimulationEvents_OnStepEventHandler OnStep;
        public virtual extern event _ISimulationEvents_OnMultiStepEventHandler OnMultiStep;
        public virtual extern event _ISimulationEvents_OnSimulateToolEventHandler OnSimulateTool;
        public virtual extern event _ISimulationEvents_AfterBeginEventHandler AfterBegin;
        public virtual extern event _ISimulationEvents_OnCompleteEventHandler OnComplete;
        public virtual extern event _ISimulationEvents_OnOperationStartEventHandler OnOperationStart;
        public virtual extern event _ISimulationEvents_OnOperationEndEventHandler OnOperationEnd;
        public virtual extern event _ISimulationEvents_OnToolCancelEventHandler OnToolCancel;
        public virtual extern event _ISimulationEvents_OnStepBackEventHandler OnStepBack;
        public virtual extern event _ISimulationEvents_OnMultiStepBackEventHandler OnMultiStepBack;
        public virtual extern event _ISimulationEvents_OnSimulateToolPathItemEventHandler OnSimulateToolPathItem;
    }

    public partial class StockAutomationClass
    {
        /// <summary>
        /// These mirror _IStockAutomationEvents_Event in order, including the progress and error
        /// events.
        /// </summary>
        public virtual extern event _IStockAutomationEvents_OnCalculationStartEventHandler OnCalculationStart;
        public virtual extern event _IStockAutomationEvents_OnCalculationEndEventHandler OnCalculationEnd;
        public virtual extern event _IStockAutomationEvents_OnCalculationAbortEventHandler OnCalculationAbort;
        public virtual extern event _IStockAutomationEvents_OnCalculationErrorEventHandler OnCalculationError;
        public virtual extern event _IStockAutomationEvents_OnCalculationProgressEventHandler OnCalculationProgress;
        public virtual extern event _IStockAutomationEvents_OnNeedsRecalculationEventHandler OnNeedsRecalculation;
        public virtual extern event _IStockAutomationEvents_OnModeChangeEventHandler OnModeChange;
    }

    public partial class SyncsClass
    {
        /// <summary>
        /// These mirror _ISyncsEvents_Event; their delegate types differ from the same-named events
        /// on other classes.
        /// </summary>
        public virtual extern event _ISyncsEvents_OnReorderEventHandler OnReorder;
        public virtual extern event _ISyncsEvents_OnCreateEventHandler OnCreate;
        public virtual extern event _ISyncsEvents_OnDeleteEventHandler OnDelete;
        public virtual extern event _ISyncsEvents_OnModifyEventHandler OnModify;
    }

    internal sealed partial class _IApplicationEvents_EventProvider
    {
        /// <summary>
        /// The garbage collector decides when the finalizer runs. Sinks that no earlier teardown
        /// removed stay advised on the COM side until then.
        /// </summary>
        ~_IApplicationEvents_EventProvider() { RemoveAllEventSinks(); }

        /// <summary>
        /// Teardown is shared by the finalizer and Dispose. Because the fields are nulled at the
        /// end, running it again finds a null connection point and returns without work.
        /// </summary>
        private void RemoveAllEventSinks()
        {
            // The lock on the provider instance keeps this teardown from interleaving with other
            // code that locks on the same object and reads or changes these two fields.
            lock (this)
            {
                // The lambda turns each stored sink helper into its cookie. It casts to
                // _IApplicationEvents_SinkHelper, so the list must hold only that type for every
                // sink to be unadvised.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_IApplicationEvents_SinkHelper) sink).m_dwCookie);
                // The fields are nulled after RemoveAll even when it stopped early on an
                // exception, so a later teardown call never retries the partial work.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _ICadFilesEvents_EventProvider
    {
        /// <summary>
        /// This is the same finalizer-driven teardown, applied to the CadFiles provider's
        /// connection point and sinks.
        /// </summary>
        ~_ICadFilesEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // The cookie reader casts to _ICadFilesEvents_SinkHelper, the helper type this
                // provider keeps in m_aEventSinkHelpers.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_ICadFilesEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _IDocumentEvents_EventProvider
    {
        /// <summary>
        /// The document provider is torn down in its finalizer as well, reusing the shared
        /// EventSinks.RemoveAll path.
        /// </summary>
        ~_IDocumentEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // Each cookie here comes from an _IDocumentEvents_SinkHelper. The connection point
                // and list are cleared below once this returns.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_IDocumentEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _IGraphicEvents_EventProvider
    {
        /// <summary>
        /// This tears down the graphic events provider, which serves the events of
        /// GraphicsCollectionClass.
        /// </summary>
        ~_IGraphicEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // The cast targets _IGraphicEvents_SinkHelper; a failing cast ends RemoveAll
                // through its catch.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_IGraphicEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _IGroupEvents_EventProvider
    {
        /// <summary>
        /// The group provider finalizer delegates all of its work to RemoveAllEventSinks.
        /// </summary>
        ~_IGroupEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // Sinks are read as _IGroupEvents_SinkHelper to get the cookie for each Unadvise
                // call.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_IGroupEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _IGUIEvents_EventProvider
    {
        /// <summary>
        /// The GUI provider is finalized the same way, even though its interface has only one
        /// event.
        /// </summary>
        ~_IGUIEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // This uses _IGUIEvents_SinkHelper for the cookie lookup.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_IGUIEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _IMachineSetupEvents_EventProvider
    {
        /// <summary>
        /// There is one machine setup provider type, but both setup classes use it, and each
        /// provider instance tears down its own sinks.
        /// </summary>
        ~_IMachineSetupEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // Cookies come from _IMachineSetupEvents_SinkHelper entries.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_IMachineSetupEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _INCCodeEvents_EventProvider
    {
        /// <summary>
        /// This is the finalizer teardown for the NC code provider.
        /// </summary>
        ~_INCCodeEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // Each sink is cast to _INCCodeEvents_SinkHelper before its cookie is read.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_INCCodeEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _IOperationEvents_EventProvider
    {
        /// <summary>
        /// The operation provider, with ten events' worth of sinks, is torn down here in one pass.
        /// </summary>
        ~_IOperationEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // The cast targets _IOperationEvents_SinkHelper. All sinks in the list are
                // unadvised before the connection point is released.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_IOperationEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _ISelectionSetEvents_EventProvider
    {
        /// <summary>
        /// This is the finalizer teardown for the selection set provider.
        /// </summary>
        ~_ISelectionSetEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // Cookies are read from _ISelectionSetEvents_SinkHelper instances.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_ISelectionSetEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _ISimulationEvents_EventProvider
    {
        /// <summary>
        /// The simulation provider is finalized here; its sink list can hold helpers for any of its
        /// seventeen events.
        /// </summary>
        ~_ISimulationEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // Each entry is cast to _ISimulationEvents_SinkHelper to reach m_dwCookie.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_ISimulationEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _IStockAutomationEvents_EventProvider
    {
        /// <summary>
        /// This is the finalizer teardown for the stock automation provider.
        /// </summary>
        ~_IStockAutomationEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // Cookies come from _IStockAutomationEvents_SinkHelper entries.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_IStockAutomationEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _ISyncsEvents_EventProvider
    {
        /// <summary>
        /// The syncs provider is the last of the thirteen providers, and its teardown follows the
        /// same steps as the others.
        /// </summary>
        ~_ISyncsEvents_EventProvider() { RemoveAllEventSinks(); }

        private void RemoveAllEventSinks()
        {
            lock (this)
            {
                // Each sink is cast to _ISyncsEvents_SinkHelper. Once this returns, the fields are
                // nulled so a second teardown does nothing.
                EventSinks.RemoveAll(m_ConnectionPoint, m_aEventSinkHelpers, sink => ((_ISyncsEvents_SinkHelper) sink).m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
