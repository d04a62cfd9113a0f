/*
 * Declares a COM dual interface through which .NET code reads and replaces three array-valued
 * settings of a machining object: approach strategies, rapid links strategies and feed links. Each
 * setting is a get_/set_ pair sharing one DispId, so late-bound callers see it as a single
 * property.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    /// <summary>
    /// This Guid must match the COM interface ID, or casting a COM object to this interface fails.
    /// </summary>
    [Guid("0B30BAE9-98B2-49B6-AECB-B29471500AFF")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface ITechLatheMill5xSurfaceSwarf
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        Array get_ApproachStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        void set_ApproachStrategies([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        Array get_RapidLinksStrategies();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void set_RapidLinksStrategies([In] ref Array pVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(48)]
        Array get_FeedLinks();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(48)]
        void set_FeedLinks([In] ref Array pVal);
    }
}
