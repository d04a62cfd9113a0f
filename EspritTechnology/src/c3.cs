/*
 * Defines the record a flyout list returns. IFlyout.GetValues takes a code and returns a SAFEARRAY
 * of FLYOUTITEM records, each holding a VARIANT value, a BSTR caption and a VARIANT bitmap.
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
    /// The Guid identifies this struct as a COM record type for VT_RECORD marshaling. Sequential
    /// layout with 8-byte packing keeps field order and offsets matching the COM side, so
    /// reordering fields breaks the returned array.
    /// </summary>
    [Guid("98C3F230-F123-497B-AF70-10FC83CF0183"), StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct FLYOUTITEM
    {
        [MarshalAs(UnmanagedType.Struct)]
        public object Value;
        [MarshalAs(UnmanagedType.BStr)]
        public string Caption;
        [MarshalAs(UnmanagedType.Struct)]
        public object Bitmap;
    }

    [ComImport, Guid("9902ED22-9344-4B85-A2B4-B4B52A267AE7"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface IFlyout
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(FLYOUTITEM))]
        Array GetValues([In] int ClCode);
    }
}
