/*
 * Wraps the COM collection of toolbars. Add creates a named toolbar and returns its ToolBar
 * wrapper, Remove drops one by a VARIANT index, ResetAll acts on the whole set, and foreach walks
 * the collection through the enumerator.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using EspritConstants;

    [ComImport]
    [Guid("EB967221-3C55-4BD7-9BF3-95F169E3E33A")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public partial class ToolBarsClass : IToolBars, ToolBars, IEnumerable
    {
        /// <summary>
        /// The name is passed as a BSTR, and the returned ToolBar is the interface used to position
        /// the new toolbar and add controls to it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ToolBar Add([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void ResetAll();
        /// <summary>
        /// Unlike the other collection enumerators here, this one has no restricted flag. The
        /// custom marshaler still adapts IEnumVARIANT to IEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        public virtual extern IEnumerator GetEnumerator();
    }
}
