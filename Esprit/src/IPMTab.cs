/*
 * Declares two dual COM interfaces, each bound by its GUID: a single tab that can only set its
 * icon, and an enumerable collection of tabs that adds, removes and activates them. Early-bound
 * calls use declaration order for vtable slots, so members must keep their order.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
    [Guid("FCB4C85E-3FEC-4849-A0D5-A29E9130507D")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public partial interface IPMTab
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void SetIcon([In] int Icon);
    }

    [Guid("4152E522-2B36-46DB-9BDF-F7C699225858")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public partial interface IPMTabs : IEnumerable
    {
        /// <summary>
        /// The custom marshaler wraps the native IEnumVARIANT, so foreach over the tabs yields
        /// untyped objects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        /// <summary>
        /// The tab is identified by an int window handle rather than an index, so the caller must
        /// keep the handle it passed to Add.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        void Remove([In] int HWND);

        /// <summary>
        /// Order is an optional VARIANT and is passed as Type.Missing when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        PMTab Add([In] int HWND, [In][MarshalAs(UnmanagedType.BStr)] string Caption, [In] int Icon, [Optional][In][MarshalAs(UnmanagedType.Struct)] object Order);

        /// <summary>
        /// Unlike Remove, this hidden member takes an index, so tabs are addressed two different
        /// ways.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(7)]
        void ActivateTab([In] int Index);
    }
}
