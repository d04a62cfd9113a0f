/*
 * Declares a dual COM interface whose four methods pass a master and a sub technology object, a
 * cut number and a taper-cut flag into the COM implementation. The two ClCode variants add an
 * integer code ahead of the cut number.
 */
namespace EspritTechnology
{
    using EspritConstants;
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Security;

    /// <summary>
    /// Calls through this interface bind by vtable position, not by name or DispId, so the members
    /// must keep this declaration order.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("B018A7A7-2881-42F1-B9E2-DA8C0CB8D08C")]
    public interface IEDMTechnologyUtility
    {
        /// <summary>
        /// Both UpdateMaster methods take the master technology first, while both UpdateSub methods
        /// take the sub technology first. Swapped arguments still compile because both are
        /// ITechnology. A failing HRESULT surfaces as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        void UpdateMasterTechnology([In, MarshalAs(UnmanagedType.Interface)] ITechnology pMasterTech, [In, MarshalAs(UnmanagedType.Interface)] ITechnology pSubTech, [In] int CutNumber, [In] bool bIsTaperCut);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void UpdateMasterTechnologyClCode([In, MarshalAs(UnmanagedType.Interface)] ITechnology pMasterTech, [In, MarshalAs(UnmanagedType.Interface)] ITechnology pSubTech, [In] int ClCode, [In] int CutNumber, [In] bool bIsTaperCut);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        void UpdateSubTechnology([In, MarshalAs(UnmanagedType.Interface)] ITechnology pSubTech, [In, MarshalAs(UnmanagedType.Interface)] ITechnology pMasterTech, [In] int CutNumber, [In] bool bIsTaperCut);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void UpdateSubTechnologyClCode([In, MarshalAs(UnmanagedType.Interface)] ITechnology pSubTech, [In, MarshalAs(UnmanagedType.Interface)] ITechnology pMasterTech, [In] int ClCode, [In] int CutNumber, [In] bool bIsTaperCut);
    }
}
