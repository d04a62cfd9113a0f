#pragma warning disable 1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System;
    
    
    /// <summary>
    /// Dispatch interface for _IStockAutomationEvents Interface
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((System.Int16)(4096)))]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(((System.Int16)(2)))]
    [System.Runtime.InteropServices.GuidAttribute("D560ADB0-28C4-418E-B30B-A4C0852733BE")]
    public interface _IStockAutomationEvents
    {
        
        /// <summary>
        /// Dispatch member for Method OnCalculationStart
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void OnCalculationStart([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation);
        
        /// <summary>
        /// Dispatch member for Method OnCalculationEnd
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void OnCalculationEnd([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation);
        
        /// <summary>
        /// Dispatch member for Method OnCalculationAbort
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void OnCalculationAbort([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation);
        
        /// <summary>
        /// Dispatch member for Method OnCalculationError
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void OnCalculationError([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation);
        
        /// <summary>
        /// Dispatch member for Method OnCalculationProgress
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void OnCalculationProgress([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation, [System.Runtime.InteropServices.In()] int progress);
        
        /// <summary>
        /// Dispatch member for Method OnNeedsRecalculation
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void OnNeedsRecalculation([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation);
        
        /// <summary>
        /// Dispatch member for Method OnModeChange
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void OnModeChange([System.Runtime.InteropServices.In()] ref bool isEnabled);
    }

    /// <summary>
    /// The stock event delegates are ComVisible(false), so they are for .NET subscribers only and
    /// are not exposed to COM. Each one must keep the same parameter list and marshalling as its
    /// interface member; Operation arrives as an IDispatch object, so callers see it typed only as
    /// object.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IStockAutomationEvents_OnCalculationAbortEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation);

    /// <summary>
    /// Handler for the stock event with dispatch ID 2, matching
    /// _IStockAutomationEvents.OnCalculationEnd.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IStockAutomationEvents_OnCalculationEndEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation);

    /// <summary>
    /// Handler for the stock event with dispatch ID 4, matching
    /// _IStockAutomationEvents.OnCalculationError.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IStockAutomationEvents_OnCalculationErrorEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation);

    /// <summary>
    /// Handler for the stock event with dispatch ID 5. It takes the Operation plus an int progress;
    /// its parameter order and types must match _IStockAutomationEvents.OnCalculationProgress
    /// exactly.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IStockAutomationEvents_OnCalculationProgressEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation, [System.Runtime.InteropServices.In()] int progress);

    /// <summary>
    /// Handler for the stock event with dispatch ID 1, matching
    /// _IStockAutomationEvents.OnCalculationStart.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IStockAutomationEvents_OnCalculationStartEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation);

    /// <summary>
    /// Handler for the stock event with dispatch ID 7. The flag is passed by reference, so a
    /// handler can write a new value back to the caller; changing it to a plain bool would drop
    /// that write-back. OnModeChange is the only stock event here without an Operation argument.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IStockAutomationEvents_OnModeChangeEventHandler([System.Runtime.InteropServices.In()] ref bool isEnabled);

    /// <summary>
    /// Handler for the stock event with dispatch ID 6. Its signature must stay identical to
    /// _IStockAutomationEvents.OnNeedsRecalculation, including the IDispatch marshalling of
    /// Operation, or a sink built from these delegates will not line up with the interface member.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IStockAutomationEvents_OnNeedsRecalculationEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Operation);

    /// <summary>
    /// _ISyncsEvents Interface
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("7B4BBB90-1CC3-11D6-8330-0090275C8BEC")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((System.Int16)(4096)))]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(((System.Int16)(2)))]
    public interface _ISyncsEvents
    {
        
        /// <summary>
        /// Dispatch member for Method OnReorder
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void OnReorder();
        
        /// <summary>
        /// Dispatch member for Method OnCreate
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void OnCreate([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Sync);
        
        /// <summary>
        /// Dispatch member for Method OnDelete
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void OnDelete([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Sync);
        
        /// <summary>
        /// Dispatch member for Method OnModify
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void OnModify([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Sync);
    }

    /// <summary>
    /// Handler for the sync event with dispatch ID 2. Sync arrives marshalled as IDispatch, and
    /// this signature must match _ISyncsEvents.OnCreate.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISyncsEvents_OnCreateEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Sync);

    /// <summary>
    /// Handler for the sync event with dispatch ID 3, matching _ISyncsEvents.OnDelete; the Sync
    /// object is passed as IDispatch.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISyncsEvents_OnDeleteEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Sync);

    /// <summary>
    /// Handler for the sync event with dispatch ID 4, matching _ISyncsEvents.OnModify; the Sync
    /// object is passed as IDispatch.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISyncsEvents_OnModifyEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Sync);

    /// <summary>
    /// Handler for the sync event with dispatch ID 1. It takes no argument, so a subscriber is told
    /// that the order changed but not which sync moved. It is ComVisible(false) like the stock
    /// delegates.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISyncsEvents_OnReorderEventHandler();

    /// <summary>
    /// Collection of rotary spindle solutions
    /// </summary>
    public enum espRotarySolutionMode
    {
        
        /// <summary>
        /// Unique solutions can be selected independently
        /// </summary>
        espRotarySolutionModeSelectable = 1,
        
        /// <summary>
        /// A single solution for all toolpaths is automatically calculated by optimizing the use of all axes. Operation.Solution has no effect on the spindle path geometry.
        /// </summary>
        espRotarySolutionModeAutomatic = 2,
    }
    
    /// <summary>
    /// Type of rotary spindle solution
    /// </summary>
    public enum espRotarySolutionType
    {
        
        /// <summary>
        /// Setup is invalid
        /// </summary>
        espRotarySolutionNoneInvalidSetup = 1,
        
        /// <summary>
        /// Exceeded configured axis limits
        /// </summary>
        espRotarySolutionNoneAxisLimits = 2,
        
        /// <summary>
        /// Single rotary axis only
        /// </summary>
        espRotarySolutionSingle = 3,
        
        /// <summary>
        /// Dual rotary axes
        /// </summary>
        espRotarySolutionDual = 4,
        
        /// <summary>
        /// Variable number of rotary axes
        /// </summary>
        espRotarySolutionVariable = 5,
        
        /// <summary>
        /// Eliminated redundant solution
        /// </summary>
        espRotarySolutionNotUsed = 6,
    }
    
    /// <summary>
    /// Collection of sync placements relative to operations
    /// </summary>
    public enum espSyncPlacement
    {
        
        /// <summary>
        /// Immediately before the first move of the operation
        /// </summary>
        espSyncBeforeOperation = 1,
        
        /// <summary>
        /// Immediately after the last move of the operation
        /// </summary>
        espSyncAfterOperation = 2,
        
        /// <summary>
        /// Before the toolpath change at the end of this Operation
        /// </summary>
        espSyncBeforeToolChange1 = 3,
        
        /// <summary>
        /// After the toolpath change at the end of this Operation
        /// </summary>
        espSyncAfterToolChange1 = 4,
        
        /// <summary>
        /// Before the toolpath change at the start of this Operation
        /// </summary>
        espSyncBeforeToolChange2 = 5,
        
        /// <summary>
        /// After the toolpath change at the start of this Operation
        /// </summary>
        espSyncAfterToolChange2 = 6,
        
        /// <summary>
        /// Inside the operation, at a specified Measurement along the path
        /// </summary>
        espSyncDuringOperation = 7,
        
        /// <summary>
        /// At the beginning of the program
        /// </summary>
        espSyncProgramStart = 8,
        
        /// <summary>
        /// At the end of the program
        /// </summary>
        espSyncProgramEnd = 9,
    }
}
