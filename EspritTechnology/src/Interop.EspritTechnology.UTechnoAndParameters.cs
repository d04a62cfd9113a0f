/*
 * Declares a COM interface and two structs used to exchange parameter values with an unmanaged
 * component. The interface exposes an indexed Values property keyed by an integer code and two
 * calls, one taking a flag and one taking a code, all forwarded by the runtime over COM. Both
 * structs use sequential layout, with strings carried as BSTRs and object fields as VARIANTs.
 */
namespace EspritTechnology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The interface is declared dual and hidden. The Guid must match the component's interface id
    /// for the cast to succeed.
    /// </summary>
    [ComImport()]
    [Guid("B3E86E14-267D-4E73-A44B-C2E4F3A169FD")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IUTechno
    {
        [DispId(1)]
        ITechnology Technology { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [DispId(1)] [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [param: System.Runtime.InteropServices.In()] [DispId(1)] [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }

        /// <summary>
        /// IndexerName exposes this C# indexer as a property named Values. Values cross as
        /// VARIANTs, so any COM-compatible type can be stored under a code.
        /// </summary>
        [IndexerName("Values")]
        [DispId(2)]
        object this[[System.Runtime.InteropServices.In()] int ClCode] { [return: MarshalAs(UnmanagedType.Struct)] [DispId(2)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [param: MarshalAs(UnmanagedType.Struct)] [param: In] [DispId(2)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void DoDefaults([System.Runtime.InteropServices.In()] bool ForEditing);

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void DoModify([System.Runtime.InteropServices.In()] int ClCode);
    }

    /// <summary>
    /// With Pack = 4, the struct matches an unmanaged layout of two BSTR fields aligned to 4 bytes.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    [Guid("9966B48F-961D-4F06-8D9A-E39F6259B70F")]
    public struct NameValuePair
    {
        [MarshalAs(UnmanagedType.BStr)]
        public string Name;

        [MarshalAs(UnmanagedType.BStr)]
        public string Value;
    }

    /// <summary>
    /// With Pack = 8, fields align to at most 8 bytes, so the offsets of the VARIANT and string
    /// fields must match the unmanaged struct.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 8)]
    [Guid("61E09A6F-AB0A-4925-8795-9359553826B5")]
    public struct ParamStruct
    {
        /// <summary>
        /// uint matches the unsigned 32-bit colour type named in ComAliasName.
        /// </summary>
        [ComAliasName("stdole.OLE_COLOR")]
        public uint Background;

        [ComAliasName("stdole.OLE_COLOR")]
        public uint Foreground;

        [MarshalAs(UnmanagedType.BStr)]
        public string Caption;

        public int ClCode;

        [MarshalAs(UnmanagedType.BStr)]
        public string Expression;

        public short Hidden;

        public short Locked;

        public EspritConstants.espTechItemSourceType Source;

        /// <summary>
        /// Marshalled as a VARIANT, like the indexer's value.
        /// </summary>
        [MarshalAs(UnmanagedType.Struct)]
        public object Value;

        public short CopyDifferentFlag;
    }
}
