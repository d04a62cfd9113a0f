/*
 * Drives one toolbar through COM. Move, Dock and Float position it, and Add, AddSeparator and
 * Remove fill it with controls and separators. Every call goes to the native object. Add returns a
 * ToolBarControl wrapper that can be used for further setup, such as assigning bitmaps.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Diagnostics.CodeAnalysis;
    using EspritConstants;

    [Guid("4C0ED227-2F42-4904-B2FA-2812AC15FDC3")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public partial class ToolBarClass : IToolBar, ToolBar
    {
        /// <summary>
        /// Each bound is an optional VARIANT. When C# omits an optional object argument, it passes
        /// Type.Missing, so callers can supply only some of the four values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void Move([In, Optional, MarshalAs(UnmanagedType.Struct)] object Left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Width, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Height);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void Dock([In] espToolBarPosition DockLocation);
        /// <summary>
        /// Unlike Move, Float takes plain ints. Top comes before Left here, while Move lists Left
        /// first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void Float([In] int Top, [In] int Left);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(103)]
        public virtual extern void AddSeparator([In, Optional, MarshalAs(UnmanagedType.Struct)] object Position);
        /// <summary>
        /// Command is an integer command id. Position is an optional VARIANT, as in AddSeparator,
        /// and can be left out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(104)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ToolBarControl Add([In] espToolBarControl Type, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int Command, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Position);
        /// <summary>
        /// Index is a plain int here, not a VARIANT as in the Remove methods of the collection
        /// wrappers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(105)]
        public virtual extern void Remove([In] int Index);
    }
}
