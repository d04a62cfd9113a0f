/*
 * Reaches a COM visual attribute through two hidden calls that deal with a cached UVW frame, made
 * of an origin point and three direction vectors. SetCacheUVW passes the four parts to the COM
 * object. HasCachedUVW returns a bool and hands the four parts back through out parameters.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.InteropServices;
    using EspritConstants;

    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("A174EED4-EE54-4F38-969F-F6E5032B2BC5")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class VisualAttributeClass : IVisualAttribute, VisualAttribute
    {
        /// <summary>
        /// All four arguments are EspritGeometryBase interface pointers, passed in the order point,
        /// U, V, W.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(0x6002000d)]
        public virtual extern void SetCacheUVW([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Po, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector ComVectorU, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector ComVectorV, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector ComVectorW);
        /// <summary>
        /// Each out argument arrives as a COM interface pointer, in the same point, U, V, W order
        /// as SetCacheUVW. The bool is returned alongside them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(0x6002000e)]
        public virtual extern bool HasCachedUVW([Out, MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComPoint Po, [Out, MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComVector ComVectorU, [Out, MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComVector ComVectorV, [Out, MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComVector ComVectorW);
    }
}
