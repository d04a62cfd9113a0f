/*
 * Lets .NET code read and replace approach strategies, feed links and rapid links strategies on a
 * COM machining object. Each is an Array behind a get_/set_ pair on a dual interface, and DispIds
 * 5, 16 and 38 make each pair one property.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    /// <summary>
    /// The Guid has to match the COM interface ID or the cast from a COM object fails.
    /// </summary>
    [Guid("6B0DA8E3-2DEA-4961-8496-4CB1EC37F217")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface ITechMill5xComposite
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        Array get_ApproachStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        void set_ApproachStrategies([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        Array get_FeedLinks();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        void set_FeedLinks([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        Array get_RapidLinksStrategies();

        /// <summary>
        /// A getter and setter must keep equal DispIds, or late-bound reads and writes reach
        /// different members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
