/*
 * Lets .NET code get and set approach strategies, feed links and rapid links strategies on a COM
 * machining object. The three settings are exposed as get_/set_ pairs on a dual interface, with
 * DispIds 13, 14 and 58 pairing each getter with its setter.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    [Guid("82CCC678-B821-4F15-85F6-6A5363FE7D8F")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface ITechLatheMoldBetweenCurves
    {
        /// <summary>
        /// The result is typed as System.Array, so neither rank nor element type is fixed here, and
        /// callers cast elements themselves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        Array get_ApproachStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        void set_ApproachStrategies([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        Array get_FeedLinks();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        void set_FeedLinks([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(58)]
        Array get_RapidLinksStrategies();

        /// <summary>
        /// Passing by ref with In sends the caller's array to the COM object without copying
        /// changes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(58)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
