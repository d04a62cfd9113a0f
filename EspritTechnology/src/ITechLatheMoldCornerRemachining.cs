/*
 * Gives access to approach strategies and rapid links strategies on a COM machining object through
 * a dual interface. Each is an Array read by a get_ method and written by a set_ method, with
 * DispId 28 or 68 shared by the two methods of a pair.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    /// <summary>
    /// The Guid must equal the COM interface ID for the cast from a COM object to succeed.
    /// </summary>
    [ComImport]
    [Guid("A2F6011C-5B1B-4F45-A883-E0B12B870692")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface ITechLatheMoldCornerRemachining
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        Array get_ApproachStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        void set_ApproachStrategies([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(68)]
        Array get_RapidLinksStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(68)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
