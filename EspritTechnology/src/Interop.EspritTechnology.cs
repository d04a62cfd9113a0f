/*
 * Declares COM interfaces through which managed code reads and replaces the approach, rapid-link
 * and feed-link strategy arrays of several toolpath technology objects. Each interface is tied to
 * its COM counterpart by its Guid, which a cast of a COM object uses as the interface ID for
 * QueryInterface. The runtime supplies every method body, so the methods carry InternalCall and
 * have no code. Each property is split into a get_ and a set_ method that share one DispId for
 * late-bound IDispatch calls, while early-bound calls use vtable slots fixed by declaration order.
 * No interface derives from another, and the same property name has a different DispId and slot in
 * each, so callers must use the interface that matches the object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    /// <summary>
    /// With no InterfaceType attribute, a ComImport interface defaults to dual, in line with the
    /// flags in 0x10C0 (FDispatchable, FNonExtensible, FDual). The Guid must equal the object's
    /// interface ID, or casting the COM object to this interface throws InvalidCastException.
    /// </summary>
    [Guid("2FE20076-A501-44BA-AC73-FD121D17B115")]
    [TypeLibType((short) 0x10C0)]
    [ComImport]
    public interface ITechMoldBetweenCurves
    {
        /// <summary>
        /// The strategies come back as a SAFEARRAY marshaled to System.Array. This signature does
        /// not fix its element type or rank, so callers must check or cast the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        Array get_ApproachStrategies();
        /// <summary>
        /// Shares DispId 13 with the getter, so both act as one property under IDispatch. The array
        /// is passed by reference but marked [In], so it is marshaled only toward the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        void set_ApproachStrategies([In] ref Array pVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        Array get_FeedLinks();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        void set_FeedLinks([In] ref Array pVal);
        /// <summary>
        /// 0x3a is decimal 58. DispIds here are not contiguous, so each one must come from the
        /// matching interface and cannot be inferred from its neighbours.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x3a)]
        Array get_RapidLinksStrategies();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x3a)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }

    /// <summary>
    /// Has the same three properties as ITechMoldBetweenCurves, but declares RapidLinksStrategies
    /// before FeedLinks and uses other DispIds. Its vtable slots therefore differ, and neither
    /// interface can stand in for the other.
    /// </summary>
    [TypeLibType((short) 0x10C0)]
    [Guid("9FDC5C3F-9E5A-42AF-9B28-4770970F980E")]
    [ComImport]
    public interface ITechMill5xSwarf
    {
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        void set_ApproachStrategies([In] ref Array pVal);
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_RapidLinksStrategies([In] ref Array pVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        Array get_FeedLinks();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        void set_FeedLinks([In] ref Array pVal);
    }

    /// <summary>
    /// Moving or inserting a member shifts every later vtable slot, so an early-bound call would
    /// reach a different COM method. The declaration order must stay as it is.
    /// </summary>
    [Guid("F9C18976-978D-4466-A7EF-5AF4EC4F2566")]
    [TypeLibType((short) 0x10C0)]
    [ComImport]
    public interface ITechMill5xContourMilling
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        Array get_ApproachStrategies();
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        void set_RapidLinksStrategies([In] ref Array pVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x38)]
        Array get_FeedLinks();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x38)]
        void set_FeedLinks([In] ref Array pVal);
    }

    /// <summary>
    /// Carries only the external rapid-link array, at DispId 1. Reaching other strategy arrays on
    /// the same object needs a separate cast to the matching technology interface.
    /// </summary>
    [ComImport]
    [Guid("52905EFB-429E-4C9B-A3BA-D1C096F5A08B")]
    [TypeLibType((short) 0x10C0)]
    public interface ITechMill5xExternalRapidLink
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ExternalRapidLinksStrategies();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void set_ExternalRapidLinksStrategies([In] ref Array pVal);
    }

    /// <summary>
    /// DispIds 14 to 0x10 (16) are valid for this interface only; ITechMill5xSwarf uses 13 to 15
    /// for the same names.
    /// </summary>
    [TypeLibType((short) 0x10C0)]
    [Guid("C3FEADE0-C20B-4539-80A9-F81E068DA06B")]
    [ComImport]
    public interface ITechMill5xImpeller
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        Array get_ApproachStrategies();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        void set_ApproachStrategies([In] ref Array pVal);
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        void set_RapidLinksStrategies([In] ref Array pVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10)]
        Array get_FeedLinks();
        [DispId(0x10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_FeedLinks([In] ref Array pVal);
    }

    /// <summary>
    /// Declares only approach and rapid-link arrays, with no FeedLinks pair, so code that handles
    /// technologies generically must not assume all three exist.
    /// </summary>
    [TypeLibType((short) 0x10C0)]
    [ComImport]
    [Guid("D6D6691A-2CE4-4016-9F1C-C4D9C6A71BB9")]
    public interface ITechMoldConcentricFinishing
    {
        [DispId(0x1a)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();
        [DispId(0x1a)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);
        [DispId(0x41)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x41)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }

    [ComImport]
    [TypeLibType((short) 0x10C0)]
    [Guid("2765580B-F04C-4E9E-A928-A8260980FDD5")]
    public interface ITechMold3dContour
    {
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);
        /// <summary>
        /// 0x15 is 21, right after ApproachStrategies' 20, while RapidLinksStrategies below jumps
        /// to 0x3b (59).
        /// </summary>
        [DispId(0x15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_FeedLinks();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x15)]
        void set_FeedLinks([In] ref Array pVal);
        [DispId(0x3b)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();
        [DispId(0x3b)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }

    /// <summary>
    /// Declares ApproachStrategies last, unlike every other interface here that has all three
    /// arrays, so slot order cannot be assumed from the property names.
    /// </summary>
    [ComImport]
    [Guid("8995C962-7979-447D-828A-512C9AC35BB5")]
    [TypeLibType((short) 0x10C0)]
    public interface ITechMill5xTrochoidalChannelRoughing
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x20)]
        Array get_RapidLinksStrategies();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x20)]
        void set_RapidLinksStrategies([In] ref Array pVal);
        [DispId(0x22)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_FeedLinks();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x22)]
        void set_FeedLinks([In] ref Array pVal);
        [DispId(0x25)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();
        [DispId(0x25)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);
    }

    [ComImport]
    [Guid("0F8E66FF-DDF4-402C-9E8A-2E32A195A21C")]
    [TypeLibType((short) 0x10C0)]
    public interface ITechMill5xSurfaceSwarf
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        Array get_ApproachStrategies();
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_RapidLinksStrategies();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void set_RapidLinksStrategies([In] ref Array pVal);
        /// <summary>
        /// FeedLinks uses DispId 0x30 (48), apart from the 7 and 8 above. Callers that hard-code
        /// DispIds instead of resolving names through IDispatch must use exactly this value.
        /// </summary>
        [DispId(0x30)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        Array get_FeedLinks();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x30)]
        void set_FeedLinks([In] ref Array pVal);
    }
}
