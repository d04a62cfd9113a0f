/*
 * Exposes approach strategies, rapid links strategies and feed links of a COM machining object as
 * three get_/set_ method pairs on a dual interface. DispIds 13, 14 and 15 tie each getter to its
 * setter, so IDispatch callers reach the pair as one named property.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    [Guid("B7858DE3-BA36-40D5-8B92-37FDA3EB3ACE")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface ITechLatheMill5xSwarf
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        Array get_ApproachStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        void set_ApproachStrategies([In] ref Array pVal);

        /// <summary>
        /// The attributes here are in a different order than on neighbouring members, which has no
        /// effect; the matching DispId is what pairs this getter with the setter below.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();

        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_RapidLinksStrategies([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        Array get_FeedLinks();

        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_FeedLinks([In] ref Array pVal);
    }
}
