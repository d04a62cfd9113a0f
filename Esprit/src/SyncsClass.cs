/*
 * Wraps the COM collection of syncs. Add builds an entry from a sync code id and an array of
 * ESPSYNCNODE records, and AddSync inserts a Sync object that already exists. Every call is
 * forwarded to the native object. The ComSourceInterfaces attribute, together with
 * _ISyncsEvents_Event, lets managed code subscribe to the collection's COM events with ordinary
 * event handlers.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;

    [Guid("89FC3A66-F799-4432-AEA0-616DA902BBCE")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    [ComSourceInterfaces(typeof(_ISyncsEvents))]
    public partial class SyncsClass : ISyncs, Syncs, _ISyncsEvents_Event, IEnumerable
    {
        /// <summary>
        /// The method is flagged hidden in the type library, and all of its work happens on the COM
        /// side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void Validate();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// pNodes must hold ESPSYNCNODE values, because it is marshalled as a SAFEARRAY of records.
        /// Because it is ref, the caller's variable may hold a different array after the call
        /// returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Sync Add([In] int SyncCodeID, [In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ESPSYNCNODE))] ref Array pNodes);
        /// <summary>
        /// This hidden method takes a Sync object that was built earlier, instead of a sync code id
        /// and a node list as Add does.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void AddSync([In, MarshalAs(UnmanagedType.Interface)] Sync Sync);
    }
}
