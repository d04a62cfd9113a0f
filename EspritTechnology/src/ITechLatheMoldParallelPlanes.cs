/*
 * Exposes approach strategies, feed links and rapid links strategies of a COM machining object as
 * three get_/set_ method pairs on a dual interface. DispIds 29, 30 and 70 pair each getter with
 * its setter, so late-bound callers see three properties.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    [ComImport]
    [Guid("A4179D37-65DA-43EE-A60E-58A090F45717")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface ITechLatheMoldParallelPlanes
    {
        [DispId(29)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();

        [DispId(29)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);

        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_FeedLinks();

        /// <summary>
        /// The array passes in by reference but is marshaled one way only, toward the COM object.
        /// </summary>
        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_FeedLinks([In] ref Array pVal);

        [DispId(70)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();

        [DispId(70)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
