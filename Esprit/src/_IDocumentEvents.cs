/*
 * Declares the dispatch interface for document-level events, plus delegates for its parameterless
 * print, save, close and selection-set events. Events are matched by DispId through
 * IDispatch::Invoke, so the ids, not the method order, must agree with what the host raises.
 * Object arguments, such as the new work coordinate or a digitized element and its parent, arrive
 * as IDispatch references. Enum arguments arrive as plain values.
 */
namespace Esprit
{
    using EspritConstants;
    using System;
    using System.Runtime.InteropServices;


    [Guid("7AA04FEC-DA46-4D11-BF2E-0794A97D7617")]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IDocumentEvents
    {

        #region Methods (13) 

        [DispId(3)]
        void AfterDocumentPrint();

        [DispId(4)]
        void AfterDocumentSave();

        [DispId(42)]
        void OnActiveSelectionSetChanged();

        [DispId(33)]
        void OnActiveWorkCoordinateChanged([In, MarshalAs(UnmanagedType.IDispatch)] object WorkCoordinate);

        [DispId(8)]
        void BeforeDocumentClose();
        
        [DispId(9)]
        void BeforeDocumentPrint();
        
        [DispId(10)]
        void BeforeDocumentSave();

        [DispId(21)]
        void OnDocumentMerge([In, MarshalAs(UnmanagedType.BStr)] string MergeFileName);
        
        [DispId(40)]
        void OnDigitize([In, MarshalAs(UnmanagedType.IDispatch)] object ElementObject, [In, MarshalAs(UnmanagedType.IDispatch)] object ParentObject, [In] int GraphicObjectIndex, [In] int ItemIndex);
        
        [DispId(41)]
        void OnDigitizeAbort();
        
        [DispId(22)]
        void OnMachineModeChange([In] espMachiningMode MachineMode);
        
        [DispId(39)]
        void OnRefresh([In] espRefreshType RefreshType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object RefreshHint);

        /// <summary>
        /// X, Y and Z carry no [In] attribute, but as value-type doubles they are still passed in
        /// only.
        /// </summary>
        [DispId(13)]
        void OnLeftMouseClick(double X, double Y, double Z);

        #endregion Methods 

    }

    /// <summary>
    /// Each delegate here mirrors the interface method of the same name and is hidden from COM by
    /// ComVisible(false).
    /// </summary>
    [ComVisible(false)]
    public delegate void _IDocumentEvents_AfterDocumentPrintEventHandler();

    [ComVisible(false)]
    public delegate void _IDocumentEvents_AfterDocumentSaveEventHandler();

    [ComVisible(false)]
    public delegate void _IDocumentEvents_BeforeDocumentCloseEventHandler();

    [ComVisible(false)]
    public delegate void _IDocumentEvents_BeforeDocumentPrintEventHandler();

    [ComVisible(false)]
    public delegate void _IDocumentEvents_BeforeDocumentSaveEventHandler();

    [ComVisible(false)]
    public delegate void _IDocumentEvents_OnActiveSelectionSetChangedEventHandler();
}
