/*
 * Declares IDispatch-based COM interfaces for graphic, GUI, operation, simulation, group, machine
 * setup, NC code, tab and selection set events, along with delegates whose signatures match those
 * event methods one for one. Because each interface is dispatch-only, incoming calls are routed by
 * the DispId on each member rather than by method name or declaration order. Parameters declared
 * ref with both In and Out let a handler write a bool that is copied back to the caller when the
 * call returns. Object parameters arrive as late-bound IDispatch references, and System.Array
 * parameters carry COM safe arrays.
 */
namespace Esprit {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport with a fixed Guid ties this interface to the COM interface with that identifier.
    /// Changing the Guid means the runtime no longer matches it. The DispIds here are 1, 2, 4 and
    /// 5, and each must equal the id the COM side invokes, so they cannot be renumbered to close
    /// the gap at 3.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("BCFACA51-3230-4700-A6A5-A150113E8612")]
    [TypeLibType(((short)(4096)))]
    public interface _IGraphicEvents {
        
        /// <summary>
        /// GraphicsArray arrives as an IDispatch reference held in object. Its members are reached
        /// late-bound through dynamic or reflection, or by casting it to an interop interface the
        /// object actually supports; a cast to anything else throws InvalidCastException.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnCreate([In()] [MarshalAs(UnmanagedType.IDispatch)] object GraphicsArray);
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnModify([In()] [MarshalAs(UnmanagedType.IDispatch)] object GraphicsArray);
        
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnDelete([In()] [MarshalAs(UnmanagedType.IDispatch)] object GraphicsArray);
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnFiredProgrammableEvent([In()] [MarshalAs(UnmanagedType.IDispatch)] object GraphicObject);
    }
    
    /// <summary>
    /// ComVisible(false) keeps this delegate out of what COM clients see. Its parameter list and
    /// marshalling attributes copy OnCreate exactly, so a .NET handler of this type accepts the
    /// same arguments the interface method receives.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IGraphicEvents_OnCreateEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object GraphicsArray);
    
    [ComVisible(false)]
    public delegate void _IGraphicEvents_OnModifyEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object GraphicsArray);
    
    [ComVisible(false)]
    public delegate void _IGraphicEvents_OnDeleteEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object GraphicsArray);
    
    [ComVisible(false)]
    public delegate void _IGraphicEvents_OnFiredProgrammableEventEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object GraphicObject);
    
    /// <summary>
    /// Holds a single member, and its DispId is 4 rather than 1. Dispatch relies on that number
    /// matching the COM side, not on the member being first.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("A0D75DEF-E090-4B0B-8F39-7DBC5A520282")]
    [TypeLibType(((short)(4096)))]
    public interface _IGUIEvents {
        
        /// <summary>
        /// bOverride is passed by reference with In and Out. On entry it holds the caller's value,
        /// and whatever the handler leaves in it is copied back on return. A handler that never
        /// assigns it hands the incoming value back unchanged.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeWorkCoordinateEdit([In()] [MarshalAs(UnmanagedType.IDispatch)] object WorkCoordinate, [In()] [Out()] ref bool bOverride);
    }
    
    /// <summary>
    /// The ref bool here keeps the same In and Out pairing, so a handler bound through this
    /// delegate can also pass a value back through bOverride.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IGUIEvents_BeforeWorkCoordinateEditEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object WorkCoordinate, [In()] [Out()] ref bool bOverride);
    
    /// <summary>
    /// MachineMode crosses as the underlying integer of the EspritConstants enumeration. A value
    /// with no named member can therefore still arrive, and a switch over it needs a default
    /// branch.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IDocumentEvents_OnMachineModeChangeEventHandler([In()] EspritConstants.espMachiningMode MachineMode);
    
    /// <summary>
    /// The BStr marshalling turns the COM string into a .NET string, and a null BSTR arrives as a
    /// null reference. Check for null before using MergeFileName as a path.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IDocumentEvents_OnDocumentMergeEventHandler([In()] [MarshalAs(UnmanagedType.BStr)] string MergeFileName);
    
    /// <summary>
    /// The two object arguments are IDispatch references, and the two ints are 32-bit values passed
    /// by value. Changes a handler makes to any of the four are not seen by the caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IDocumentEvents_OnDigitizeEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object ElementObject, [In()] [MarshalAs(UnmanagedType.IDispatch)] object ParentObject, [In()] int GraphicObjectIndex, [In()] int ItemIndex);
    
    [ComVisible(false)]
    public delegate void _IDocumentEvents_OnDigitizeAbortEventHandler();
    
    /// <summary>
    /// The three doubles carry no attributes because by-value parameters already marshal inward
    /// only.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IDocumentEvents_OnLeftMouseClickEventHandler(double X, double Y, double Z);
    
    /// <summary>
    /// UnmanagedType.Struct on an object parameter marshals a VARIANT, and Optional lets the caller
    /// leave RefreshHint out. A handler should test its runtime type before using it.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IDocumentEvents_OnRefreshEventHandler([In()] EspritConstants.espRefreshType RefreshType, [In()] [Optional()] [MarshalAs(UnmanagedType.Struct)] object RefreshHint);
    
    [ComVisible(false)]
    public delegate void _IDocumentEvents_OnActiveWorkCoordinateChangedEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object WorkCoordinate);
    
    /// <summary>
    /// DispIds run 1 to 10 without gaps here, and each one must keep matching the member the COM
    /// side invokes under that number.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("9142F47D-6D0E-4DF3-A85E-E13ACD17EB31")]
    [TypeLibType(((short)(4096)))]
    public interface _IOperationEvents {
        
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnReorder();
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeRebuild([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
        
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterRebuild([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
        
        /// <summary>
        /// Like the GUI edit event, Rebuild takes a bOverride flag by reference, so the value a
        /// handler sets is copied back to the caller after the call returns.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Rebuild([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation, [In()] [Out()] ref bool bOverride);
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeReorder();
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterReorder();
        
        /// <summary>
        /// Only this member carries a TypeLibFunc attribute. That attribute is type library
        /// metadata and does not change how the runtime dispatches the call.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        void ProcessRules([In()] [MarshalAs(UnmanagedType.IDispatch)] object Technology);
        
        /// <summary>
        /// bPartialRebuild follows the same In and Out rule as bOverride. The caller supplies the
        /// starting value and reads back whatever the handler leaves in it.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnToolPathChanged([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation, [In()] [Out()] ref bool bPartialRebuild);
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeClfileOutput([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
        
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterClfileOutput([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
    }
    
    /// <summary>
    /// The operation delegates follow the interface member order and copy each member's signature.
    /// OnReorder, BeforeReorder and AfterReorder take no arguments.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IOperationEvents_OnReorderEventHandler();
    
    [ComVisible(false)]
    public delegate void _IOperationEvents_BeforeRebuildEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
    
    [ComVisible(false)]
    public delegate void _IOperationEvents_AfterRebuildEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
    
    /// <summary>
    /// Because this delegate keeps the ref modifier, a handler bound through it writes bOverride
    /// back exactly as an implementation of Rebuild would.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IOperationEvents_RebuildEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation, [In()] [Out()] ref bool bOverride);
    
    [ComVisible(false)]
    public delegate void _IOperationEvents_BeforeReorderEventHandler();
    
    [ComVisible(false)]
    public delegate void _IOperationEvents_AfterReorderEventHandler();
    
    [ComVisible(false)]
    public delegate void _IOperationEvents_ProcessRulesEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Technology);
    
    /// <summary>
    /// This delegate keeps the ref on bPartialRebuild, so the flag still returns to the caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IOperationEvents_OnToolPathChangedEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation, [In()] [Out()] ref bool bPartialRebuild);
    
    [ComVisible(false)]
    public delegate void _IOperationEvents_BeforeClfileOutputEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
    
    [ComVisible(false)]
    public delegate void _IOperationEvents_AfterClfileOutputEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
    
    /// <summary>
    /// DispIds run 1 to 17 without gaps. Seven members take a ref bool bOverride: OnStop, OnPause,
    /// OnPlay, OnStep, OnMultiStep, OnStepBack and OnMultiStepBack. Each of those copies the
    /// handler's final value back to the caller.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("15D95714-A811-40E5-9EB9-A92C1E1E020B")]
    [TypeLibType(((short)(4096)))]
    public interface _ISimulationEvents {
        
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnSimulateOperation([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnBegin();
        
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnEnd();
        
        /// <summary>
        /// As with every bOverride here, leaving the flag untouched returns the caller's own value.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnStop([In()] [Out()] ref bool bOverride);
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnPause([In()] [Out()] ref bool bOverride);
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnPlay([In()] [Out()] ref bool bOverride);
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnStep([In()] [Out()] ref bool bOverride);
        
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnMultiStep([In()] [Out()] ref bool bOverride);
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnSimulateTool([In()] [MarshalAs(UnmanagedType.IDispatch)] object Tool);
        
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterBegin();
        
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnComplete();
        
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnOperationStart([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
        
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnOperationEnd([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
        
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnToolCancel([In()] [MarshalAs(UnmanagedType.IDispatch)] object Tool);
        
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnStepBack([In()] [Out()] ref bool bOverride);
        
        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnMultiStepBack([In()] [Out()] ref bool bOverride);
        
        /// <summary>
        /// ItemIndex is a 32-bit integer passed by value alongside the Operation IDispatch
        /// reference.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnSimulateToolPathItem([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation, [In()] int ItemIndex);
    }
    
    /// <summary>
    /// The seventeen simulation delegates appear in the same order as the interface members, and
    /// each one keeps its member's parameters and marshalling attributes.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnSimulateOperationEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnBeginEventHandler();
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnEndEventHandler();
    
    /// <summary>
    /// The step, play, pause and stop delegates all keep ref bool with In and Out, so a handler can
    /// return a value through bOverride.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnStopEventHandler([In()] [Out()] ref bool bOverride);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnPauseEventHandler([In()] [Out()] ref bool bOverride);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnPlayEventHandler([In()] [Out()] ref bool bOverride);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnStepEventHandler([In()] [Out()] ref bool bOverride);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnMultiStepEventHandler([In()] [Out()] ref bool bOverride);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnSimulateToolEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Tool);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_AfterBeginEventHandler();
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnCompleteEventHandler();
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnOperationStartEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnOperationEndEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnToolCancelEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Tool);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnStepBackEventHandler([In()] [Out()] ref bool bOverride);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnMultiStepBackEventHandler([In()] [Out()] ref bool bOverride);
    
    [ComVisible(false)]
    public delegate void _ISimulationEvents_OnSimulateToolPathItemEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object Operation, [In()] int ItemIndex);
    
    /// <summary>
    /// The group interface mixes a pre-delete hook that takes a by-reference bOverride with
    /// notifications that pass the affected objects as safe arrays.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("57E74CE5-A4D0-4C15-A983-77BC1342D38E")]
    [TypeLibType(((short)(4096)))]
    public interface _IGroupEvents {
        
        /// <summary>
        /// bOverride returns to the caller after the handler runs. An unassigned flag comes back as
        /// it was passed in.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeDelete([In()] [Out()] ref bool bOverride);
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterDelete();
        
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnChanged();
        
        /// <summary>
        /// Objects arrives as a COM safe array exposed as System.Array. Its element types depend on
        /// what the caller sends, so handlers should check each element before casting.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRemove([In()] ref System.Array Objects);
        
        /// <summary>
        /// DigitizedInfo is an IDispatch reference passed next to the added objects and is reached
        /// late-bound like the other object parameters.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnAdd([In()] ref System.Array Objects, [In()] [MarshalAs(UnmanagedType.IDispatch)] object DigitizedInfo);
    }
    
    /// <summary>
    /// The group delegates mirror the five interface members in the same order.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IGroupEvents_BeforeDeleteEventHandler([In()] [Out()] ref bool bOverride);
    
    [ComVisible(false)]
    public delegate void _IGroupEvents_AfterDeleteEventHandler();
    
    [ComVisible(false)]
    public delegate void _IGroupEvents_OnChangedEventHandler();
    
    /// <summary>
    /// The remove and add delegates keep ref System.Array so their safe array marshalling matches
    /// OnRemove and OnAdd.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IGroupEvents_OnRemoveEventHandler([In()] ref System.Array Objects);
    
    [ComVisible(false)]
    public delegate void _IGroupEvents_OnAddEventHandler([In()] ref System.Array Objects, [In()] [MarshalAs(UnmanagedType.IDispatch)] object DigitizedInfo);
    
    /// <summary>
    /// This interface's parameterless OnModify has its own Guid and DispId space, so it is a
    /// different member from OnModify on the graphic interface.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("BC81CEAA-CC10-44E8-AE8B-07BCD3563851")]
    [TypeLibType(((short)(4096)))]
    public interface _IMachineSetupEvents {
        
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnModify();
    }
    
    [ComVisible(false)]
    public delegate void _IMachineSetupEvents_OnModifyEventHandler();
    
    /// <summary>
    /// Both NC code members pass the file name as a BStr and PostOption as an EspritConstants
    /// enumeration that crosses as an integer.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("0076BD45-5B2D-4A3F-AA8E-0789D910F955")]
    [TypeLibType(((short)(4096)))]
    public interface _INCCodeEvents {
        
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnExecute([In()] [MarshalAs(UnmanagedType.BStr)] string MachineFormat, [In()] [MarshalAs(UnmanagedType.BStr)] string NCCodefileName, [In()] EspritConstants.espNCCodeType PostOption);
        
        /// <summary>
        /// pPosts arrives as a safe array whose element types are set by the caller.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnCreateNCOutput([In()] ref System.Array pPosts, [In()] [MarshalAs(UnmanagedType.BStr)] string NCCodefileName, [In()] EspritConstants.espNCCodeType PostOption);
    }
    
    /// <summary>
    /// These two delegates repeat the NC code member signatures, including the ref on the safe
    /// array in the second one.
    /// </summary>
    [ComVisible(false)]
    public delegate void _INCCodeEvents_OnExecuteEventHandler([In()] [MarshalAs(UnmanagedType.BStr)] string MachineFormat, [In()] [MarshalAs(UnmanagedType.BStr)] string NCCodefileName, [In()] EspritConstants.espNCCodeType PostOption);
    
    [ComVisible(false)]
    public delegate void _INCCodeEvents_OnCreateNCOutputEventHandler([In()] ref System.Array pPosts, [In()] [MarshalAs(UnmanagedType.BStr)] string NCCodefileName, [In()] EspritConstants.espNCCodeType PostOption);
    
    /// <summary>
    /// Only this interface marshals its argument as a typed interface pointer instead of an
    /// IDispatch object.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("8FD4B42B-A46E-43D6-ABAE-0ED750B1772C")]
    [TypeLibType(((short)(4096)))]
    public interface _IPMTabsEvents {
        
        /// <summary>
        /// Because ActiveTab is marshalled with UnmanagedType.Interface as PMTab, a handler
        /// receives it already typed and needs no cast.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnActivate([In()] [MarshalAs(UnmanagedType.Interface)] PMTab ActiveTab);
    }
    
    /// <summary>
    /// The DispIds are 1, 2 and 4, and they must stay as the COM side invokes them.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("CAC3D4C4-C972-469F-9F7A-C7245F685D7A")]
    [TypeLibType(((short)(4096)))]
    public interface _ISelectionSetEvents {
        
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRemove([In()] ref System.Array Objects);
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnAdd([In()] ref System.Array Objects, [In()] [MarshalAs(UnmanagedType.IDispatch)] object DigitizedInfo);
        
        /// <summary>
        /// OnAbort takes no arguments, so it carries nothing about which objects were involved.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnAbort();
    }
    
    /// <summary>
    /// The selection set delegates take the same argument shapes as the group OnRemove and OnAdd
    /// handlers, including the safe array passed by reference.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ISelectionSetEvents_OnRemoveEventHandler([In()] ref System.Array Objects);
    
    [ComVisible(false)]
    public delegate void _ISelectionSetEvents_OnAddEventHandler([In()] ref System.Array Objects, [In()] [MarshalAs(UnmanagedType.IDispatch)] object DigitizedInfo);
    
    /// <summary>
    /// This is a parameterless delegate matching OnAbort, and it is the last handler type in the
    /// namespace.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ISelectionSetEvents_OnAbortEventHandler();
}
