/*
 * Wraps a COM annotations object. None of the extern methods has a managed body, so the runtime
 * forwards each call to the COM object. The Add methods return new Dimension, Leader or Notes
 * objects as interface pointers.
 */
namespace Esprit
{
    using System;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the COM class id, so constructing this class creates the COM object through COM
    /// activation. ClassInterfaceType.None means callers reach its members only through the
    /// interfaces it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("1B01C167-FF57-406D-AB7A-CC5E87045F83"), ComImport]
    public class AnnotationsClass : IAnnotations, Annotations
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        public virtual extern Dimension AddDimension();
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        public virtual extern Leader AddLeader([In, MarshalAs(UnmanagedType.Interface)] Point Pt1, [In, MarshalAs(UnmanagedType.Interface)] Point Pt2);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern Notes AddNotes();
        /// <summary>
        /// Index crosses as a VARIANT, so it can be any value a VARIANT can carry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
    }
}
