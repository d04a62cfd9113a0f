/*
 * Declares a hidden, restricted dual COM interface with one method. It raises a named event on the
 * COM side, passing the arguments as a VARIANT by reference and giving their count separately in
 * NumArgs.
 */
namespace EspritTechnology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("CCE3D014-9F52-4D0C-ABA5-FF08B9667114"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FRestricted | TypeLibTypeFlags.FDispatchable)]
    public interface IFireEvent
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        void FireEvent([In, MarshalAs(UnmanagedType.BStr)] string EventName, [In, MarshalAs(UnmanagedType.Struct)] ref object pArgs, [In] int NumArgs);
    }
}
