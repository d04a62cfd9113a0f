#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    
    /// <summary>
    /// <para>Interface object = "IToolBarControl" 'Rev:"6.2 Rel. 8" Level "0"</para>
    /// </summary>
    /// <remarks>
    /// <para>Not fully implemented, don't use</para>
    /// </remarks>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("A10BBDE2-722F-4687-98A4-C6A6A675C3CA")]
    public partial interface IToolBarControl
    {
        /// <summary>
        /// <para>Sub SetBitmap(SmallBitmap As String, LargeBitmap As String)</para>
        /// <para>Set the bitmap to be displayed</para>
        /// </summary>
        /// <param name="SmallBitmap">
        /// <para>[in] String: Bitmap to display in small icons</para>
        /// </param>
        /// <param name="LargeBitmap">
        /// <para>[in] String: Bitmap to display in Large icons</para>
        /// </param>
        [DispId(0x00000007)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetBitmap([In, MarshalAs(UnmanagedType.BStr)] string SmallBitmap, [In, MarshalAs(UnmanagedType.BStr)] string LargeBitmap);
        
        /// <summary>
        /// <para>Sub GetBitmap(SmallBitmap As String, LargeBitmap As String)</para>
        /// <para>Get the bitmap to be displayed</para>
        /// </summary>
        /// <param name="SmallBitmap">
        /// <para>[out] String: Bitmap to display in small icons</para>
        /// </param>
        /// <param name="LargeBitmap">
        /// <para>[out] String: Bitmap to display in Large icons</para>
        /// </param>
        [DispId(0x00000008)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetBitmap([Out, MarshalAs(UnmanagedType.BStr)] out string SmallBitmap, [Out, MarshalAs(UnmanagedType.BStr)] out string LargeBitmap);
    }
}
