/*
 * Gives .NET code get and set access to approach strategies, feed links and rapid links strategies
 * on a COM machining object. Each setting is a get_/set_ method pair on a dual interface sharing
 * DispId 16, 17 or 64, so IDispatch sees it as one property.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    [Guid("810C35D2-3B72-40F6-B645-EC9E4D72E31A")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface ITechLatheMoldZLevel
    {
        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        void set_ApproachStrategies([In] ref Array pVal);

        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_FeedLinks();

        /// <summary>
        /// The setter replaces the whole array; the In marking keeps marshaling one-way toward the
        /// COM object.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_FeedLinks([In] ref Array pVal);

        [DispId(64)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(64)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
