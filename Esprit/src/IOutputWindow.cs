/*
 * Declares the dual COM interface of a dockable output window, derived from IDockingBar and bound
 * by GUID, with members that move, dock, float, clear the window and send text to it.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
    [Guid("A14AFEC4-43D3-4604-BC13-C8010DEE744A")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IOutputWindow : IDockingBar
    {
        /// <summary>
        /// Each coordinate is an optional VARIANT, so any omitted one arrives natively as a missing
        /// argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        void Move([In][Optional][MarshalAs(UnmanagedType.Struct)] object Left, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Top, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Width, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Height);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void Dock([In] EspritConstants.espToolBarPosition DockLocation);

        /// <summary>
        /// Takes plain ints in Top, Left order, the reverse of Move's Left, Top order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        void Float([In] int Top, [In] int Left);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(102)]
        void Clear();

        /// <summary>
        /// The text is passed to native code as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(103)]
        void Text([In][MarshalAs(UnmanagedType.BStr)] string OutputText);
    }
}
