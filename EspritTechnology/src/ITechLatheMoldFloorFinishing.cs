/*
 * Reads and replaces approach strategies and rapid links strategies on a COM machining object via
 * two get_/set_ pairs of a dual interface. The shared DispIds 14 and 53 let IDispatch callers
 * treat each pair as a single property.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [Guid("615CDE7B-6048-47A8-A378-D24EE0E92461")]

    public interface ITechLatheMoldFloorFinishing
    {
        /// <summary>
        /// Getter and setter must keep the same DispId so that late-bound calls hit one property.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();

        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);

        [DispId(53)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();

        [DispId(53)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
