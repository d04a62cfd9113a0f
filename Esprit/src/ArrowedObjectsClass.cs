/*
 * Wraps a COM collection of arrowed graphic objects. Both calls are forwarded to the COM object.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("0BF8A5BE-CE3C-4441-B2AC-F61027545503"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class ArrowedObjectsClass : IArrowedObjects, ArrowedObjects
    {
        /// <summary>
        /// Unlike the other collections, this Remove takes a plain int index rather than a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Remove([In] int vbIndex);
        /// <summary>
        /// Any IGraphicObject can be passed, and it crosses as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] IGraphicObject pSegArc);
    }
}
