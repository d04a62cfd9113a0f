/*
 * Lets .NET code read and replace approach strategies and rapid links strategies on a COM
 * machining object. Both settings are get_/set_ pairs on a dual interface, joined as properties by
 * the shared DispIds 13 and 51.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [Guid("FAAE2264-920D-493C-8512-54CE42E9AFFC")]
    [ComImport]
    public interface ITechLatheMoldPencilTracing
    {
        /// <summary>
        /// InternalCall leaves the body to the runtime, which passes the call on to the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        Array get_ApproachStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        void set_ApproachStrategies([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(51)]
        Array get_RapidLinksStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(51)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
