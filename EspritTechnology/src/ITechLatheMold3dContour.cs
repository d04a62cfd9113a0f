/*
 * Wraps three array-valued settings of a COM machining object (approach strategies, feed links,
 * rapid links strategies) in a dual interface. Each setting is read with a get_ method and written
 * with a set_ method, and both methods of a pair carry the same DispId.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    /// <summary>
    /// FDual allows calls through both the vtable and IDispatch, and FNonExtensible means no
    /// members are added at run time.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [Guid("E36BC9C4-3AA7-440C-BDD3-A96D86AF1EF4")]

    public interface ITechLatheMold3dContour
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        Array get_ApproachStrategies();

        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);

        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_FeedLinks();

        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_FeedLinks([In] ref Array pVal);

        /// <summary>
        /// DispId 59 breaks the run of 20 and 21 above, but the dispatch IDs need not be
        /// consecutive; only the getter and setter of one property must match.
        /// </summary>
        [DispId(59)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();

        [DispId(59)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
