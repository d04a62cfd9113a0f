/*
 * Declares the managed side of a COM boundary for ruled features. IRuledFeatureUtility lists
 * sixteen operations that each take a ComFeature, and all but InsertMatchSegment and
 * RemoveMatchSegment also take a bXY flag. RuledFeatureUtilityClass is the creatable COM class
 * whose extern methods pass each call on to the native object under the same DispIds.
 * ISequentialStream and IStream, with the _LARGE_INTEGER, _ULARGE_INTEGER, _FILETIME and
 * tagSTATSTG structs, fix the layouts that stream calls move across that boundary. The enums and
 * parameterless delegates carry feature kinds, categories, markers and modify notifications as
 * plain integers and callbacks.
 */
namespace EspritFeatures
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// With no InterfaceType attribute the interface is treated as dual, so callers can bind either
    /// through the vtable, whose slot order follows the order of these declarations, or by DispId.
    /// Reordering members or changing a DispId would send calls to the wrong native method.
    /// </summary>
    [ComImport, TypeLibType((short) 4288), Guid("8083B402-9327-46DF-B738-60C330539204")]
    public interface IRuledFeatureUtility
    {
        /// <summary>
        /// The double is returned directly by the native call, and bXY is passed through as given.
        /// </summary>
        [DispId(1)]
        double Length([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY);
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComPoint PointAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] double Distance);
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComVector TangentAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] double Distance);
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComPoint ExtremityPoint([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] EspritGeometryBase.geoExtremityType Extremity);
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComVector ExtremityTangent([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] EspritGeometryBase.geoExtremityType Extremity);
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature Limit([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] double Distance, [In] EspritGeometryBase.geoExtremityType Extremity);
        [DispId(7)]
        EspritConstants.espClockDirection Direction([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY);
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComSegment GetMatchSegment([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] double Distance);
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature Split([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] double Distance);
        [DispId(10)]
        double LengthAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPoint);
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ComFeature ChangeStartPoint([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In] bool bXY, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPoint);
        /// <summary>
        /// InsertMatchSegment and RemoveMatchSegment take two points and no bXY flag, unlike the
        /// measuring calls around them, and they return nothing.
        /// </summary>
        [DispId(12)]
        void InsertMatchSegment([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPointXY, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPointUV);
        [DispId(13)]
        void RemoveMatchSegment([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPointXY, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPointUV);
        /// <summary>
        /// This call gives two results: the int return value and the double written through
        /// pLengthOnElement, so callers must pass an out variable even when they only need the
        /// index.
        /// </summary>
        [DispId(14)]
        int ElementAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In] bool bXY, [In] double Distance, out double pLengthOnElement);
        [DispId(15)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComPoint SnapPoint([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] EspritGeometryBase.geoSnapType Snap);
        /// <summary>
        /// DispId 0x10 is 16, continuing the sequence after SnapPoint's 15.
        /// </summary>
        [DispId(0x10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComVector SnapTangent([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] EspritGeometryBase.geoSnapType Snap);
    }

    /// <summary>
    /// Methods are matched to native vtable slots by position, so the order of these two lines
    /// decides which native entry each one calls.
    /// </summary>
    [ComImport, InterfaceType((short)1), Guid("0C733A30-2A1C-11CE-ADE5-00AA0044773D")]
    public interface ISequentialStream
    {
        /// <summary>
        /// cb is the number of bytes requested and pcbRead reports how many were actually read,
        /// which can be fewer at the end of the stream.
        /// </summary>
        void RemoteRead(out byte pV, [In] uint cb, out uint pcbRead);
        void RemoteWrite([In] ref byte pV, [In] uint cb, out uint pcbWritten);
    }

    [ComImport, Guid("0000000C-0000-0000-C000-000000000046"), InterfaceType((short) 1)]
    public interface IStream : ISequentialStream
    {
        /// <summary>
        /// COM interface inheritance does not carry base slots into a derived .NET interface, so
        /// the base methods are declared again with new, in the same order, to keep IStream's
        /// vtable aligned with the native one.
        /// </summary>
        new void RemoteRead(out byte pV, [In] uint cb, out uint pcbRead);
        new void RemoteWrite([In] ref byte pV, [In] uint cb, out uint pcbWritten);
        /// <summary>
        /// dlibMove is signed so the seek can go backwards: moving by -4 from position 10 reports 6
        /// in plibNewPosition. dwOrigin chooses the point the move is measured from.
        /// </summary>
        void RemoteSeek([In] _LARGE_INTEGER dlibMove, [In] uint dwOrigin, out _ULARGE_INTEGER plibNewPosition);
        void SetSize([In] _ULARGE_INTEGER libNewSize);
        /// <summary>
        /// Bytes read and bytes written are reported separately, because the two counts can differ
        /// when the target stream stops partway.
        /// </summary>
        void RemoteCopyTo([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] _ULARGE_INTEGER cb, out _ULARGE_INTEGER pcbRead, out _ULARGE_INTEGER pcbWritten);
        void Commit([In] uint grfCommitFlags);
        void Revert();
        /// <summary>
        /// An unlock is expected to repeat the same offset, length and lock type that were passed
        /// to the matching LockRegion call.
        /// </summary>
        void LockRegion([In] _ULARGE_INTEGER libOffset, [In] _ULARGE_INTEGER cb, [In] uint dwLockType);
        void UnlockRegion([In] _ULARGE_INTEGER libOffset, [In] _ULARGE_INTEGER cb, [In] uint dwLockType);
        /// <summary>
        /// Stat fills a tagSTATSTG, so any change to that struct's field order or packing changes
        /// what this call reads.
        /// </summary>
        void Stat(out tagSTATSTG pstatstg, [In] uint grfStatFlag);
        /// <summary>
        /// The clone shares the underlying bytes but has its own seek pointer.
        /// </summary>
        void Clone([MarshalAs(UnmanagedType.Interface)] out IStream ppstm);
    }

    /// <summary>
    /// Creating an instance with new creates the native COM object. ClassInterfaceType.None means
    /// no extra class interface is generated, so the object is reached only through the interfaces
    /// it lists.
    /// </summary>
    [ComImport, Guid("025A0BCD-58E8-456B-A8F1-AA3181010BE4"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class RuledFeatureUtilityClass : IRuledFeatureUtility, RuledFeatureUtility
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        public virtual extern double Length([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY);
        /// <summary>
        /// Each extern method here is marked InternalCall and has no managed body; the runtime
        /// routes the call to the COM object, so its DispId and signature must match the interface
        /// member it implements.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EspritGeometryBase.IComPoint PointAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] double Distance);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EspritGeometryBase.IComVector TangentAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] double Distance);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EspritGeometryBase.IComPoint ExtremityPoint([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] EspritGeometryBase.geoExtremityType Extremity);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EspritGeometryBase.IComVector ExtremityTangent([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] EspritGeometryBase.geoExtremityType Extremity);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ComFeature Limit([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] double Distance, [In] EspritGeometryBase.geoExtremityType Extremity);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern EspritConstants.espClockDirection Direction([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EspritGeometryBase.IComSegment GetMatchSegment([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] double Distance);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ComFeature Split([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] double Distance);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
        public virtual extern double LengthAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPoint);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ComFeature ChangeStartPoint([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In] bool bXY, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPoint);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        public virtual extern void InsertMatchSegment([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPointXY, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPointUV);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        public virtual extern void RemoveMatchSegment([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPointXY, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pIPointUV);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        public virtual extern int ElementAlong([In, MarshalAs(UnmanagedType.Interface)] ComFeature pFeat, [In] bool bXY, [In] double Distance, out double pLengthOnElement);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EspritGeometryBase.IComPoint SnapPoint([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] EspritGeometryBase.geoSnapType Snap);
        /// <summary>
        /// Any member added to IRuledFeatureUtility needs an extern counterpart here with the same
        /// DispId and signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EspritGeometryBase.IComVector SnapTangent([In, MarshalAs(UnmanagedType.Interface)] ComFeature pComFea, [In] bool bXY, [In] EspritGeometryBase.geoSnapType Snap);
    }

    /// <summary>
    /// The handler takes no arguments, so a subscriber learns only that the event fired and not
    /// which object changed. ComVisible(false) keeps the delegate type out of what COM clients see.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IOnModifyEvent_OnBeforeModifyEventHandler();
    [ComVisible(false)]
    public delegate void _IOnModifyEvent_OnModifyEventHandler();

    /// <summary>
    /// Values follow declaration order from 0, so geoUnknownFeature is 0 and geoGroupFeature is 5.
    /// Reordering the members changes the integers that cross the COM boundary.
    /// </summary>
    public enum geoFeatureType
    {
        geoUnknownFeature,
        geoDraftConicFeature,
        geoRuledFeature,
        geoChainFeature,
        geoFreeFormFeature,
        geoGroupFeature
    }

    /// <summary>
    /// Implicit numbering restarts after each explicit value. None through Boundary are 0 to 5,
    /// EDMHole is 7, EDMDie 8, EDMPunch 9 and EDMOpenProfile 10, which leaves 6 and 11 to 13
    /// unnamed.
    /// </summary>
    public enum geoFeatureCategory
    {
        geoCategoryNone,
        geoCategoryProfile,
        geoCategoryPocket,
        geoCategoryIsland,
        geoCategoryHole,
        geoCategoryBoundary,
        geoCategoryEDMHole = 7,
        geoCategoryEDMDie,
        geoCategoryEDMPunch,
        geoCategoryEDMOpenProfile,
        /// <summary>
        /// An integer from the native side that has no name here still converts to this enum
        /// without error, so a switch over it needs a default branch.
        /// </summary>
        geoCategorySwarf = 14
    }

    /// <summary>
    /// Values run 0 to 5 in declaration order, with geoMarkerNothing as 0, the default of an
    /// uninitialised field.
    /// </summary>
    public enum geoFeatureMarker
    {
        geoMarkerNothing,
        geoMarkerBeginXY,
        geoMarkerEnd,
        geoMarkerBeginUV,
        geoMarkerBeginMatchLines,
        geoMarkerPivot
    }

    /// <summary>
    /// The two halves form one 64-bit count as ((ulong)dwHighDateTime &lt;&lt; 32) | dwLowDateTime,
    /// so high 1 and low 0 give 4294967296.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct _FILETIME
    {
        public uint dwLowDateTime;
        public uint dwHighDateTime;
    }

    /// <summary>
    /// Only the 64-bit QuadPart view is declared. Its signed type lets RemoteSeek offsets be
    /// negative.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 8)]
    public struct _LARGE_INTEGER
    {
        public long QuadPart;
    }

    /// <summary>
    /// The unsigned 64-bit QuadPart holds sizes and positions up to ulong.MaxValue, beyond the
    /// reach of a long.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 8)]
    public struct _ULARGE_INTEGER
    {
        public ulong QuadPart;
    }

    /// <summary>
    /// Field order mirrors the native layout that Stat fills. With Pack = 8, cbSize starts at
    /// offset 8 when the name pointer is 4 bytes, and at 16 when it is 8 bytes, because the pointer
    /// plus Type comes to 12 and is padded up.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 8)]
    public struct tagSTATSTG
    {
        /// <summary>
        /// The marshaler turns the native wide-character string into a new managed string.
        /// </summary>
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pwcsName;
        public uint Type;
        public _ULARGE_INTEGER cbSize;
        public _FILETIME mtime;
        public _FILETIME ctime;
        public _FILETIME atime;
        public uint grfMode;
        public uint grfLocksSupported;
        /// <summary>
        /// The GUID takes 16 bytes in the struct, so its placement affects every field after it.
        /// </summary>
        public System.Guid clsid;
        public uint grfStateBits;
        public uint reserved;
    }
}
