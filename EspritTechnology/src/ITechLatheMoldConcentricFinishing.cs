/*
 * Exposes two array-valued settings of a COM machining object, approach strategies and rapid links
 * strategies, as get_/set_ method pairs on a dual interface. DispIds 26 and 65 each join a getter
 * to its setter as one property.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    [Guid("60CA8CFD-B95E-42CB-A548-96DEDE4F2C0E")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface ITechLatheMoldConcentricFinishing
    {
        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();

        /// <summary>
        /// The setter takes the whole array at once; no method here edits single elements.
        /// </summary>
        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(65)]
        Array get_RapidLinksStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(65)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
