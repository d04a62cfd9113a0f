/*
 * Declares the dual COM collection interface for operations, bound to native code by its GUID and
 * enumerable through its DispId -4 member. Add, AddByArray and AddByGroup each take a technology
 * object, while Reorder and ReorderEdm take the operations to move as a SAFEARRAY passed by
 * reference. Member order fixes the vtable layout that early-bound calls rely on.
 */
using Esprit;
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
    [Guid("FBBA7A9B-5916-46C5-AFAA-18FDCF6B59F2")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public partial interface IOperations : IEnumerable
    {
        /// <summary>
        /// If omitted, pIFeature defaults to null and vOptArg receives Type.Missing, so the
        /// shortest call passes only the technology.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Operation Add([In][MarshalAs(UnmanagedType.IDispatch)] object pITechnology, [In][Optional][DefaultParameterValue(null)][MarshalAs(UnmanagedType.Interface)] IGraphicObject pIFeature, [In][Optional][MarshalAs(UnmanagedType.Struct)] object vOptArg);

        /// <summary>
        /// Index here is a VARIANT, unlike IOperation.Remove, which takes an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        /// <summary>
        /// Ops is passed by reference as a SAFEARRAY, so native code may replace the caller's
        /// array; Position together with InsertBefore chooses the slot.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reorder([In] ref System.Array Ops, [In] int Position, [In] bool InsertBefore);

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RebuildAllDirty();

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MakeAllDirty();

        /// <summary>
        /// A hidden indexed-property getter: the file name goes in as a BSTR and a double comes
        /// back.
        /// </summary>
        [SpecialName]
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        double get_TotalCycleTimeLog([MarshalAs(UnmanagedType.BStr), In] string FileName);

        /// <summary>
        /// Features is marshaled by reference as a SAFEARRAY of VT_DISPATCH, so each element must
        /// be a COM object compatible with IGraphicObject.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array AddByArray([MarshalAs(UnmanagedType.IDispatch), In] object Technology, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = System.Runtime.InteropServices.VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject)), In] ref System.Array Features);

        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array AddByGroup([MarshalAs(UnmanagedType.IDispatch), In] object Technology);

        /// <summary>
        /// StartFeature is an optional VARIANT, so omitting it passes Type.Missing.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ReorderEdm([In] ref Array Ops, [In] EspritConstants.espSortType SortType, [In] EspritConstants.espReorderEdmStrategy Strategy, [In] int Position, [In] bool InsertBefore, [Optional, In, MarshalAs(UnmanagedType.Struct)] object StartFeature);
    }
}
