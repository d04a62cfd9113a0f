/*
 * Reads and replaces approach strategies and rapid links strategies on a COM machining object
 * through two get_/set_ pairs of a dual interface. DispIds 21 and 60 each join one getter to one
 * setter.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [Guid("20514F77-7234-4768-8789-0ADD2BA2DE2F")]

    public interface ITechLatheMoldSpiral
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        Array get_ApproachStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        void set_ApproachStrategies([In] ref Array pVal);

        /// <summary>
        /// The attribute order differs from the setter below, which has no effect; the shared
        /// DispId 60 pairs them.
        /// </summary>
        [DispId(60)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(60)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
