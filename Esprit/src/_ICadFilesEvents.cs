/*
 * Declares the dispatch interface for events about CAD file objects, with one matching delegate
 * for each event. Every event except AfterRemove receives the affected file as an IDispatch
 * object. The two Before events add a ref bool bOverride marked [In, Out], so the handler's value
 * reaches the caller. Dispatch ids 1 to 6 are each used once, and they select the handler
 * regardless of method order.
 */
namespace Esprit
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("AAD1C2A7-833A-4140-ABC0-264479A4961F")]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _ICadFilesEvents
    {

        #region Methods (6) 

        /// <summary>
        /// AfterRemove carries no file argument; the file object is passed only to BeforeRemove.
        /// </summary>
        [DispId(2)]
        void AfterRemove();

        [DispId(4)]
        void AfterUpdate([In, MarshalAs(UnmanagedType.IDispatch)] object CadFile);

        [DispId(1)]
        void BeforeRemove([In, MarshalAs(UnmanagedType.IDispatch)] object CadFile, [In, Out] ref bool bOverride);

        [DispId(3)]
        void BeforeUpdate([In, MarshalAs(UnmanagedType.IDispatch)] object CadFile, [In, Out] ref bool bOverride);

        [DispId(6)]
        void OnCreate([In, MarshalAs(UnmanagedType.IDispatch)] object CadFile);

        [DispId(5)]
        void OnModify([In, MarshalAs(UnmanagedType.IDispatch)] object CadFile);

        #endregion Methods 

    }

    [ComVisible(false)]
    public delegate void _ICadFilesEvents_AfterRemoveEventHandler();

    [ComVisible(false)]
    public delegate void _ICadFilesEvents_AfterUpdateEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object CadFile);

    [ComVisible(false)]
    public delegate void _ICadFilesEvents_BeforeRemoveEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object CadFile, [In, Out] ref bool bOverride);

    [ComVisible(false)]
    public delegate void _ICadFilesEvents_BeforeUpdateEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object CadFile, [In, Out] ref bool bOverride);

    [ComVisible(false)]
    public delegate void _ICadFilesEvents_OnCreateEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object CadFile);

    [ComVisible(false)]
    public delegate void _ICadFilesEvents_OnModifyEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object CadFile);
}
