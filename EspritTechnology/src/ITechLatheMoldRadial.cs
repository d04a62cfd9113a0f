/*
 * Wraps approach strategies, feed links and rapid links strategies of a COM machining object as
 * three array-valued properties of a dual interface. Each is split into a get_ and a set_ method
 * with a common DispId of 22, 23 or 62.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    /// <summary>
    /// FDispatchable and FDual make the interface callable through IDispatch as well as directly
    /// through its vtable.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [Guid("A55F4C1B-A1FA-455F-81B9-31872755D47C")]

    public interface ITechLatheMoldRadial
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        Array get_ApproachStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        void set_ApproachStrategies([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        Array get_FeedLinks();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        void set_FeedLinks([In] ref Array pVal);

        [DispId(62)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();

        [DispId(62)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
