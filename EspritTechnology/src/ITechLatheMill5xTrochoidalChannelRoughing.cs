/*
 * Gives .NET code access to rapid links strategies, feed links and approach strategies on a COM
 * machining object. Each value is an Array read through a get_ method and replaced through a set_
 * method, and both methods of a pair share one DispId (32, 34 or 37).
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    /// <summary>
    /// ComImport means no .NET class implements this interface; instances come from the COM side
    /// and are reached through a runtime callable wrapper.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [Guid("9CE1F42E-7557-49A2-A2A6-59473ABA9FB7")]

    public interface ITechLatheMill5xTrochoidalChannelRoughing
    {
        /// <summary>
        /// InternalCall leaves the body to the runtime, which forwards the call to the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        Array get_RapidLinksStrategies();

        [DispId(32)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_RapidLinksStrategies([In] ref Array pVal);

        [DispId(34)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_FeedLinks();

        [DispId(34)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_FeedLinks([In] ref Array pVal);

        [DispId(37)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();

        [DispId(37)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);
    }
}
