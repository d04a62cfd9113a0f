/*
 * Declares the dual COM interfaces for NC output: an enumerable collection that adds, removes and
 * clears entries, and a single output whose hidden members manage its list of post-processor
 * files. Both are bound to native objects by GUID. Early-bound calls follow member order as vtable
 * slots, while DispIds serve late binding.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
    [Guid("AEA93889-657D-4403-9FC9-5EB83D788ACA")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface INCOutputs : IEnumerable
    {
        /// <summary>
        /// This hidden member takes an existing NCOutput pointer, whereas Add builds a new one from
        /// file names.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(1)]
        void AddNCOutput([In][MarshalAs(UnmanagedType.Interface)] NCOutput ppNCOutput);

        /// <summary>
        /// vbIndex is a VARIANT, so which index forms are accepted is decided natively.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Remove([In][MarshalAs(UnmanagedType.Struct)] object vbIndex);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void RemoveAll();

        /// <summary>
        /// PostProcessorFileNames is passed by reference as a SAFEARRAY, so the caller must supply
        /// a System.Array; the folder, name and extension go as three separate BSTRs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        NCOutput Add([In] ref Array PostProcessorFileNames, [In][MarshalAs(UnmanagedType.BStr)] string NCFolderName, [In][MarshalAs(UnmanagedType.BStr)] string NCFileName, [In][MarshalAs(UnmanagedType.BStr)] string NCFileExtension);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }

    [Guid("36A546EB-0280-4BF4-89AB-968C9666B630")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface INCOutput
    {
        /// <summary>
        /// The name goes in as a BSTR; this member and the two after it are hidden with FHidden.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(6)]
        void AddPostProcessorFile([In][MarshalAs(UnmanagedType.BStr)] string postProcessorName);

        /// <summary>
        /// Takes the same VARIANT index form as INCOutputs.Remove.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(7)]
        void RemovePostProcessorFile([In][MarshalAs(UnmanagedType.Struct)] object vbIndex);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(8)]
        void RemoveAllPostProcessors();
    }
}
