/*
 * Declares the dispatch interface through which the host raises application-level events, plus one
 * delegate for each event that matches the interface method of the same name. A sink is called
 * through IDispatch::Invoke, so the DispId on each method, not its position, picks the handler.
 * Ids 1 to 13 each appear once. BeforeCommandRun, OnError and OnMessageBox pass a ref bool
 * bOverride marked [In, Out], so a value the handler assigns is marshaled back to the caller.
 */
namespace Esprit
{
    using System;
    using System.Runtime.InteropServices;


    /// <summary>
    /// InterfaceIsIDispatch makes this a pure dispinterface with no vtable order. Methods may be
    /// reordered here, but changing a DispId would stop the matching event from arriving.
    /// </summary>
    [Guid("33C24FC2-1CF4-447F-BCDB-07C222089E43")]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IApplicationEvents
    {

        #region Methods (13) 

        [DispId(1)]
        void AfterCommandRun([In] int nCmdId, [In] int nAuxId);

        [DispId(4)]
        void AfterDocumentOpen([In, MarshalAs(UnmanagedType.BStr)] string FileName);

        [DispId(7)]
        void AfterDocumentClose();

        [DispId(5)]
        void AfterNewDocumentOpen();

        [DispId(6)]
        void AfterTemplateOpen([In, MarshalAs(UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// ToolBarName is passed by reference but marked [In] only, unlike bOverride, which carries
        /// [In, Out]. The same holds for HelpStr, PromptStr and ToolTipStr below.
        /// </summary>
        [DispId(13)]
        void AfterToolBarReset([In, MarshalAs(UnmanagedType.BStr)] ref string ToolBarName);

        [DispId(3)]
        void BeforeCommandRun([In] int nCmdId, [In] int nAuxId, [In, Out] ref bool bOverride);

        [DispId(11)]
        void BeforeHelpDisplayed([In] int nId, [In, MarshalAs(UnmanagedType.BStr)] ref string HelpStr);

        [DispId(10)]
        void BeforePromptDisplayed([In] int nCmdId, [In] int nSubCmdId, [In, MarshalAs(UnmanagedType.BStr)] ref string PromptStr);

        [DispId(2)]
        void BeforeQuit();

        [DispId(12)]
        void BeforeToolTipDisplayed([In] int nId, [In, MarshalAs(UnmanagedType.BStr)] ref string ToolTipStr);

        [DispId(8)]
        void OnError([In] int ErrorCode, [In, MarshalAs(UnmanagedType.BStr)] string Description, [In, Out] ref bool bOverride);

        [DispId(9)]
        void OnMessageBox([In, MarshalAs(UnmanagedType.BStr)] string Description, [In, Out] ref bool bOverride);

        #endregion Methods 

    }


    /// <summary>
    /// ComVisible(false) keeps these delegates out of what COM sees; they serve managed event
    /// wiring. Each one mirrors the parameters and marshaling attributes of its interface method.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IApplicationEvents_AfterCommandRunEventHandler([In] int nCmdId, [In] int nAuxId);

    [ComVisible(false)]
    public delegate void _IApplicationEvents_AfterDocumentCloseEventHandler();

    [ComVisible(false)]
    public delegate void _IApplicationEvents_AfterDocumentOpenEventHandler([In, MarshalAs(UnmanagedType.BStr)] string FileName);

    [ComVisible(false)]
    public delegate void _IApplicationEvents_AfterNewDocumentOpenEventHandler();

    [ComVisible(false)]
    public delegate void _IApplicationEvents_AfterTemplateOpenEventHandler([In, MarshalAs(UnmanagedType.BStr)] string FileName);
    [ComVisible(false)]
    public delegate void _IApplicationEvents_AfterToolBarResetEventHandler([In, MarshalAs(UnmanagedType.BStr)] ref string ToolBarName);
    [ComVisible(false)]
    public delegate void _IApplicationEvents_BeforeCommandRunEventHandler([In] int nCmdId, [In] int nAuxId, [In, Out] ref bool bOverride);
    [ComVisible(false)]
    public delegate void _IApplicationEvents_BeforeHelpDisplayedEventHandler([In] int nId, [In, MarshalAs(UnmanagedType.BStr)] ref string HelpStr);

    [ComVisible(false)]
    public delegate void _IApplicationEvents_BeforePromptDisplayedEventHandler([In] int nCmdId, [In] int nSubCmdId, [In, MarshalAs(UnmanagedType.BStr)] ref string PromptStr);

    [ComVisible(false)]
    public delegate void _IApplicationEvents_BeforeQuitEventHandler();

    [ComVisible(false)]
    public delegate void _IApplicationEvents_BeforeToolTipDisplayedEventHandler([In] int nId, [In, MarshalAs(UnmanagedType.BStr)] ref string ToolTipStr);

    [ComVisible(false)]
    public delegate void _IApplicationEvents_OnErrorEventHandler([In] int ErrorCode, [In, MarshalAs(UnmanagedType.BStr)] string Description, [In, Out] ref bool bOverride);
    [ComVisible(false)]
    public delegate void _IApplicationEvents_OnMessageBoxEventHandler([In, MarshalAs(UnmanagedType.BStr)] string Description, [In, Out] ref bool bOverride);
}
