/*
 * Exposes approach strategies, feed links and rapid links strategies of a COM machining object as
 * three array properties, each split into a get_ and a set_ method on a dual interface. DispIds
 * 32, 35 and 38 pair the getters with their setters.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    /// <summary>
    /// ComImport means no .NET class implements this interface; objects come from COM through a
    /// runtime callable wrapper.
    /// </summary>
    [ComImport]
    [Guid("F9EC9992-CC2E-4092-9A30-3BE6D6253CCB")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]

    public interface ITechMill5xBlade
    {
        [DispId(32)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();

        [DispId(32)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(35)]
        Array get_FeedLinks();

        [DispId(35)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_FeedLinks([In] ref Array pVal);

        [DispId(38)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }
}
