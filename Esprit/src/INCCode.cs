/*
 * Binds .NET to a native dual COM interface by its GUID, so every member is an InternalCall stub
 * with no managed body, and each call goes through the runtime callable wrapper.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
    /// <summary>
    /// Casts to this type work by querying the COM object for this GUID. Early-bound calls use
    /// vtable slots in declaration order, so the members must not be reordered; DispIds are used
    /// only by late-bound IDispatch calls.
    /// </summary>
    [Guid("5C69DE6C-3FB6-4BA2-AC04-B628D6347DF6")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface INCCode
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Add([In][MarshalAs(UnmanagedType.Struct)] object Operations);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void AddAll();

        /// <summary>
        /// Both file names marshal as BSTRs. When PostOption is omitted, C# passes Type.Missing,
        /// which reaches native code as a missing VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        void Execute([In][MarshalAs(UnmanagedType.BStr)] string MachineFormat, [In][MarshalAs(UnmanagedType.BStr)] string NCCodefileName, [In][Optional][MarshalAs(UnmanagedType.Struct)] object PostOption);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void ListCutterLocationFile();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CreateNCOutput([In][MarshalAs(UnmanagedType.Interface)] NCOutput ppNCOutput, [In][Optional][MarshalAs(UnmanagedType.Struct)] object PostOption);

        /// <summary>
        /// The SAFEARRAY result arrives as an untyped System.Array, so callers must cast each
        /// element themselves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        Array CreateNCOutputAll([In][Optional][MarshalAs(UnmanagedType.Struct)] object PostOption);
    }
}
