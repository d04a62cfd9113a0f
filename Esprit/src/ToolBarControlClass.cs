/*
 * Sets and reads the pair of bitmaps for a single toolbar control through COM.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Diagnostics.CodeAnalysis;
    using EspritConstants;

    [Guid("3E167BE8-C7F1-482C-80E5-0D45C8D0DE7E")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public partial class ToolBarControlClass : IToolBarControl, ToolBarControl
    {
        /// <summary>
        /// Both images are passed as BSTR strings, the small one first and then the large one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void SetBitmap([In, MarshalAs(UnmanagedType.BStr)] string SmallBitmap, [In, MarshalAs(UnmanagedType.BStr)] string LargeBitmap);
        /// <summary>
        /// Mirrors SetBitmap in the same order. The COM side returns two BSTRs, and the marshaller
        /// turns them into managed strings in the out parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void GetBitmap([Out, MarshalAs(UnmanagedType.BStr)] out string SmallBitmap, [Out, MarshalAs(UnmanagedType.BStr)] out string LargeBitmap);

    }
}
