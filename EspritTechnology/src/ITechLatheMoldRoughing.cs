/*
 * Exposes approach strategies, feed links and rapid links strategies of a COM machining object as
 * get_/set_ method pairs on a dual interface. DispIds 19, 20 and 63 each link a getter to its
 * setter, forming one property for late-bound callers.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [Guid("C826CAB3-CABB-48F5-BACF-50E7DF37E5C6")]
    public interface ITechLatheMoldRoughing
    {
        /// <summary>
        /// The returned System.Array carries no element type here, so callers cast its elements
        /// themselves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        Array get_ApproachStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        void set_ApproachStrategies([In] ref Array pVal);

        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_FeedLinks();

        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_FeedLinks([In] ref Array pVal);

        [DispId(63)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();

        [DispId(63)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
