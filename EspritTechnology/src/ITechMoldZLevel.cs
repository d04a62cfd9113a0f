/*
 * Declares a COM interop view of a Z-level mold technology object so managed code can read and
 * write its settings by name. The interface holds no data and no logic. Each property accessor and
 * each get_/set_ method is routed by the runtime to the COM object behind the interface. Callers
 * get such an object elsewhere and cast it to this interface. Calls need no particular order. Each
 * value is marshalled through COM types: BSTR for strings, SAFEARRAY for the Array members, and
 * plain integers for the EspritConstants enums.
 */
namespace EspritTechnology
{
    using EspritConstants;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    #pragma warning disable 1591

    #region Interfaces

    /// <summary>
    /// ComImport with this Guid binds the interface to the COM IID, so any managed cast or
    /// QueryInterface succeeds only against an object that answers to that IID. FDual means callers
    /// can reach members either through the vtable or through IDispatch by DispId. With vtable
    /// binding, slots follow declaration order, so inserting, removing or reordering members here
    /// would shift every later call onto the wrong slot. FNonExtensible tells late-bound clients
    /// that no members beyond these exist at runtime.
    /// </summary>
    [ComImport, Guid("286289BB-34CD-4A88-9DF9-0918D2FCDEC5"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface ITechMoldZLevel
    {
        /// <summary>
        /// The getter and setter of each property carry the same DispId as the property, forming
        /// one COM propget/propput pair. The enum is marshalled as its underlying integer, so
        /// values the COM side rejects are not caught by the compiler.
        /// </summary>
        [DispId(1)]
        EspritConstants.espMoldRoughingDepthCalculation DepthCalculation { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [param: In] set; }

        /// <summary>
        /// Doubles cross COM unchanged as 8-byte floating point values. [param: In] on each setter
        /// marks the value as passed one way only, so the COM side cannot hand a changed value back
        /// through the setter.
        /// </summary>
        [DispId(2)]
        double IncrementalDepth { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [param: In] set; }

        [DispId(3)]
        double MaximumIncrementalDepth { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [param: In] set; }

        /// <summary>
        /// DispIds here are contiguous from 1 upward in declaration order. A late-bound caller
        /// using IDispatch::Invoke with id 4 reaches this property regardless of where it sits in
        /// the vtable.
        /// </summary>
        [DispId(4)]
        double PassPositionZ { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] [param: In] set; }

        [DispId(5)]
        double ScallopHeight { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] [param: In] set; }

        [DispId(6)]
        double TopZLimit { [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] [param: In] set; }

        [DispId(7)]
        double BottomZLimit { [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] [param: In] set; }

        /// <summary>
        /// bool members have no MarshalAs, so COM interop marshals them as VARIANT_BOOL: true
        /// becomes -1 and false becomes 0 on the COM side.
        /// </summary>
        [DispId(8)]
        bool RoundAllCorners { [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] [param: In] set; }

        [DispId(9)]
        double CornerRadius { [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] [param: In] set; }

        [DispId(10)]
        bool PreserveSharpEdges { [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] [param: In] set; }

        [DispId(11)]
        double SharpEdgeClearance { [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] [param: In] set; }

        [DispId(12)]
        EspritConstants.espMachiningPriorityMode MachiningPriority { [MethodImpl(MethodImplOptions.InternalCall), DispId(12)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(12)] [param: In] set; }

        [DispId(13)]
        EspritConstants.espMoldZLevelMachiningStrategy CuttingStrategy { [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] [param: In] set; }

        [DispId(14)]
        bool ChangePassStartPosition { [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] [param: In] set; }

        /// <summary>
        /// Id 15 is the last id written in decimal before the hex run starts. The next id, 0x10, is
        /// 16, so the sequence has no gap.
        /// </summary>
        [DispId(15)]
        double MinimumSlopeAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] [param: In] set; }

        /// <summary>
        /// Written as methods rather than a property because the setter takes its value by ref. A
        /// C# property setter cannot do that, and SpecialName with the get_/set_ names keeps the
        /// pair matched to COM property accessors. The returned Array is a SAFEARRAY converted by
        /// the runtime, so its element type and bounds come from the COM object.
        /// </summary>
        [DispId(0x10), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        Array get_ApproachStrategies();
        /// <summary>
        /// ref passes a pointer to the SAFEARRAY, and [In] means the runtime does not copy any
        /// changes back into the caller's variable after the call. This setter shares id 0x10 with
        /// the getter above it, and the getter must stay directly before it for the vtable order to
        /// match.
        /// </summary>
        [DispId(0x10), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_ApproachStrategies([In] ref Array pVal);
        /// <summary>
        /// Same get_/set_ pattern as ApproachStrategies, on id 0x11 (17). The two accessors share
        /// one DispId and must stay adjacent and in this order.
        /// </summary>
        [SpecialName, DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
        Array get_FeedLinks();
        [SpecialName, DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
        void set_FeedLinks([In] ref Array pVal);
        /// <summary>
        /// Ids switch between hex and decimal but stay consecutive: 0x12 is 18, 0x13 is 19, the
        /// next is 20, then 0x15 is 21. Any new id has to be checked against this mixed notation to
        /// avoid a duplicate.
        /// </summary>
        [DispId(0x12)]
        EspritConstants.espMoldPositionOnModelLimit PositionOnModelLimit { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)] [param: In] set; }

        [DispId(0x13)]
        double ModelLimitOffset { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)] [param: In] set; }

        [DispId(20)]
        EspritConstants.espMoldPositionOnCheckSurfaces PositionOnCheckSurface { [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] [param: In] set; }

        [DispId(0x15)]
        double CheckSurfaceOffset { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)] [param: In] set; }

        /// <summary>
        /// Strings are marshalled as BSTR in both directions. The runtime allocates the BSTR for
        /// the setter and frees the one returned by the getter, so callers handle only managed
        /// strings.
        /// </summary>
        [DispId(0x16)]
        string BoundaryProfiles { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x17)]
        EspritConstants.espMoldPositionOnBoundaryProfile PositionOnBoundaryProfile { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)] [param: In] set; }

        [DispId(0x18)]
        bool SpiralMove { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)] [param: In] set; }

        [DispId(0x19)]
        string OperationName { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x1a)]
        string ToolID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x1b)]
        string Comment { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// int is a 32-bit signed value on both sides, so a value outside that range cannot be
        /// passed.
        /// </summary>
        [DispId(0x1c)]
        int SpindleSpeedRPM { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)] [param: In] set; }

        [DispId(0x1d)]
        int SpindleSpeedSPM { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)] [param: In] set; }

        /// <summary>
        /// Ids 0x1d (29), 30 and 0x1f (31) run in sequence across the change of notation.
        /// </summary>
        [DispId(30)]
        double FeedratePM { [MethodImpl(MethodImplOptions.InternalCall), DispId(30)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(30)] [param: In] set; }

        [DispId(0x1f)]
        double FeedratePT { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)] [param: In] set; }

        [DispId(0x20)]
        double LateralFeedRatePercent { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)] [param: In] set; }

        [DispId(0x21)]
        double PlungeFeedRatePercent { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)] [param: In] set; }

        [DispId(0x22)]
        bool UseFeedSpeedKB { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] [param: In] set; }

        /// <summary>
        /// A string-typed property, marshalled as BSTR like the others. The interface places no
        /// limit on which strings it accepts; any check happens on the COM side.
        /// </summary>
        [DispId(0x23)]
        string TypeOfCut { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x24)]
        double Tolerance { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)] [param: In] set; }

        [DispId(0x25)]
        double StockAllowanceWalls { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)] [param: In] set; }

        [DispId(0x26)]
        double StockAllowanceFloors { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)] [param: In] set; }

        [DispId(0x27)]
        double FullClearance { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)] [param: In] set; }

        [DispId(40)]
        double Clearance { [MethodImpl(MethodImplOptions.InternalCall), DispId(40)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(40)] [param: In] set; }

        /// <summary>
        /// Id 0x29 is 41 and follows Clearance at 40. Both members are enum-valued or double and
        /// marshal as integer or 8-byte values.
        /// </summary>
        [DispId(0x29)]
        EspritConstants.espMoldRetractOptimization RetractOptimization { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] [param: In] set; }

        /// <summary>
        /// The ten CustomSetting doubles take ids 0x2a through 0x33, which is 42 through 51.
        /// CustomSetting9 at 50 is the one written in decimal.
        /// </summary>
        [DispId(0x2a)]
        double CustomSetting1 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)] [param: In] set; }

        [DispId(0x2b)]
        double CustomSetting2 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)] [param: In] set; }

        [DispId(0x2c)]
        double CustomSetting3 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)] [param: In] set; }

        [DispId(0x2d)]
        double CustomSetting4 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)] [param: In] set; }

        [DispId(0x2e)]
        double CustomSetting5 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)] [param: In] set; }

        [DispId(0x2f)]
        double CustomSetting6 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)] [param: In] set; }

        [DispId(0x30)]
        double CustomSetting7 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)] [param: In] set; }

        [DispId(0x31)]
        double CustomSetting8 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31)] [param: In] set; }

        [DispId(50)]
        double CustomSetting9 { [MethodImpl(MethodImplOptions.InternalCall), DispId(50)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(50)] [param: In] set; }

        [DispId(0x33)]
        double CustomSetting10 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)] [param: In] set; }

        /// <summary>
        /// Id 0x34 is 52. This bool pairs by name with MaxDistanceBetweenPoints at 0x35 (53), but
        /// the interface does not link them; each is read and written on its own.
        /// </summary>
        [DispId(0x34)]
        bool LimitDistanceBetweenPoints { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)] [param: In] set; }

        [DispId(0x35)]
        double MaxDistanceBetweenPoints { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)] [param: In] set; }

        [DispId(0x36)]
        bool ApproachInsideBoundary { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)] [param: In] set; }

        [DispId(0x37)]
        double TangentPassExtension { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] [param: In] set; }

        /// <summary>
        /// This is a separate enum type from RetractOptimization at 0x29, so each property accepts
        /// only its own EspritConstants enum.
        /// </summary>
        [DispId(0x38)]
        EspritConstants.espRetractOptimizationMode OptimizationMode { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)] [param: In] set; }

        [DispId(0x39)]
        double ReferenceDepthOfCut { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)] [param: In] set; }

        [DispId(0x3a)]
        bool AutoTilt { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3a)] [param: In] set; }

        [DispId(0x3b)]
        double MaximumTiltAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)] [param: In] set; }

        [DispId(60)]
        double ShankClearance { [MethodImpl(MethodImplOptions.InternalCall), DispId(60)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(60)] [param: In] set; }

        [DispId(0x3d)]
        double CollisionTolerance { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3d)] [param: In] set; }

        [DispId(0x3e)]
        bool EnableSmoothing { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3e)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3e)] [param: In] set; }

        [DispId(0x3f)]
        double SmoothingDistance { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3f)] [param: In] set; }

        /// <summary>
        /// A third Array pair using the same get_/set_ pattern, on id 0x40 (64). The setter again
        /// takes the array by ref with [In] semantics.
        /// </summary>
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(0x40)]
        Array get_RapidLinksStrategies();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(0x40)]
        void set_RapidLinksStrategies([In] ref Array pVal);
        [DispId(0x41)]
        double HolderClearance { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x41)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x41)] [param: In] set; }

        /// <summary>
        /// Id 0x42 is 66, one below the last member. The value is marshalled as an EspritConstants
        /// enum integer.
        /// </summary>
        [DispId(0x42)]
        EspritConstants.espMill3DOutputZValue OutputZValue { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x42)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x42)] [param: In] set; }

        /// <summary>
        /// At id 0x43 (67) this is the last member, so ids run from 1 to 67 without gaps. A new
        /// member added here would be appended to the vtable and would take the next free DispId.
        /// </summary>
        [DispId(0x43)]
        bool EnableRTCP { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x43)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x43)] [param: In] set; }
    }

    #endregion
}
