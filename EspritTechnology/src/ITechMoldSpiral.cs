/*
 * Declares the managed view of a native COM object that holds a large set of machining settings,
 * so .NET code can read and write them. Every member is a property accessor with no managed body:
 * the runtime forwards each call to the native object, through the vtable for early-bound callers
 * or through IDispatch by dispatch ID for late-bound ones. Scalar settings are ordinary get/set
 * properties, while the two array-valued settings are exposed as explicit get_/set_ method pairs.
 * The managed side holds no state, so every read returns what the native object holds at that
 * moment.
 */
namespace EspritTechnology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The GUID is the interface ID the runtime passes to QueryInterface when a COM object is cast
    /// to this type; it must match the native type library, or the cast throws
    /// InvalidCastException. The flags mark the interface as dual (vtable plus IDispatch) and
    /// non-extensible, so late-bound names are resolved only against the members described in the
    /// type library. ComImport means the interface is never implemented in managed code, only
    /// consumed.
    /// </summary>
    [Guid("3474CCFC-9F29-43B7-B3CA-96398603B5F8")]
    [TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ITechMoldSpiral
    {
        /// <summary>
        /// Because the interface is dual, declaration order fixes each member's vtable slot.
        /// Inserting, removing or reordering members shifts later slots, so early-bound calls would
        /// reach the wrong native method even though the dispatch IDs still work for late binding.
        /// The getter and setter share dispatch ID 1 and are told apart by property-get versus
        /// property-put.
        /// </summary>
        [DispId(1)]
        double StepOver { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// An int property crosses as a 32-bit integer. The interop layer passes the value
        /// unchanged and does no range check in managed code, so any limits are enforced on the
        /// native side or not at all.
        /// </summary>
        [DispId(2)]
        int StepPercentOfDiameter { [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// In a COM interface a C# bool marshals by default as VARIANT_BOOL, so true is sent as -1
        /// and false as 0, not as a one-byte value.
        /// </summary>
        [DispId(3)]
        bool FromPredefinedPoints { [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(4)]
        double SpiralCenterX { [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// The accessor attributes here list MethodImpl before DispId. Attribute order has no
        /// effect on marshaling or dispatch, so this entry behaves like its neighbours.
        /// </summary>
        [DispId(5)]
        double SpiralCenterY { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] [param: In] set; }

        /// <summary>
        /// String settings marshal as BSTR. A null managed string is sent as a null BSTR. A
        /// returned BSTR is copied into a new managed string and freed by the marshaler, so the
        /// caller owns no native memory afterwards.
        /// </summary>
        [DispId(6)]
        string PredefinedPoints { [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(7)]
        bool IncrementDepthLimit { [DispId(7), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(7), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(8)]
        double IncrementalDepth { [DispId(8), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(8), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(9)]
        double StartRadius { [DispId(9), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(9), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(10)]
        double EndRadius { [DispId(10), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(10), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(11)]
        double TopZLimit { [DispId(11), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(11), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(12)]
        double BottomZLimit { [DispId(12), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(12), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// Enum-typed settings cross as their underlying integer. C# lets any integer be cast to
        /// the enum type, so a value outside the declared members reaches the native object
        /// unchecked by managed code.
        /// </summary>
        [DispId(13)]
        EspritConstants.espMoldMachiningDirection MachiningDirection { [DispId(13), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(13), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(14)]
        EspritConstants.espMoldSpiralMachiningStrategy MachiningStrategy { [DispId(14), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(14), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(15)]
        EspritConstants.espMoldPositionOnModelLimit PositionOnModelLimit { [DispId(15), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(15), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(16)]
        double ModelLimitOffset { [DispId(16), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(16), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(17)]
        EspritConstants.espMoldPositionOnCheckSurfaces PositionOnCheckSurface { [DispId(17), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(17), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(18)]
        double CheckSurfaceOffset { [DispId(18), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(18), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(19)]
        string BoundaryProfiles { [DispId(19), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(19), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(20)]
        EspritConstants.espMoldPositionOnBoundaryProfile PositionOnBoundaryProfile { [DispId(20), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(20), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// An array-valued setting is declared as a plain method pair rather than a property,
        /// because a C# property setter cannot take its value by ref. SpecialName and the get_
        /// prefix still match the COM property-get for dispatch ID 21, but C# callers see only
        /// methods and must call get_ApproachStrategies() directly. Each call returns a fresh
        /// managed Array built from the native result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(21)]
        Array get_ApproachStrategies();

        /// <summary>
        /// The array is passed by ref, so whatever the native side leaves in the parameter is
        /// marshaled back. After the call, the caller's variable may refer to a different Array
        /// than the one passed in. Dispatch ID 21 is shared with the getter above, which makes the
        /// two behave as one COM property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(21)]
        void set_ApproachStrategies([In] ref Array pVal);

        /// <summary>
        /// Dispatch IDs continue at 22 after the array pair. The pair used one ID for two methods,
        /// so the numbering stays contiguous even though the vtable has two slots for ID 21.
        /// </summary>
        [DispId(22)]
        string OperationName { [DispId(22), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(22), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(23)]
        string ToolID { [DispId(23), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(23), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(24)]
        string Comment { [DispId(24), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(24), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(25)]
        int SpindleSpeedRPM { [DispId(25), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(25), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(26)]
        int SpindleSpeedSPM { [DispId(26), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(26), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(27)]
        double FeedratePM { [DispId(27), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(27), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(28)]
        double FeedratePT { [DispId(28), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(28), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(29)]
        double LateralFeedRatePercent { [DispId(29), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(29), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(30)]
        double PlungeFeedRatePercent { [DispId(30), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(30), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// Like every bool here, this flag crosses as VARIANT_BOOL. The interface itself records no
        /// dependency between it and the numeric settings around it.
        /// </summary>
        [DispId(31)]
        bool UseFeedSpeedKB { [DispId(31), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(31), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(32)]
        string TypeOfCut { [DispId(32), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(32), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(33)]
        double Tolerance { [DispId(33), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(33), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(34)]
        double StockAllowanceWalls { [DispId(34), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(34), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(35)]
        double StockAllowanceFloors { [DispId(35), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(35), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(36)]
        double FullClearance { [DispId(36), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(36), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(37)]
        double Clearance { [DispId(37), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(37), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(38)]
        EspritConstants.espMoldRetractOptimization RetractOptimization { [DispId(38), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(38), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// CustomSetting1 through CustomSetting10 take the consecutive dispatch IDs 39 to 48. The
        /// interface treats them only as ten independent doubles, with nothing tying any of them to
        /// another member.
        /// </summary>
        [DispId(39)]
        double CustomSetting1 { [DispId(39), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(39), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(40)]
        double CustomSetting2 { [DispId(40), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(40), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(41)]
        double CustomSetting3 { [DispId(41), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(41), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(42)]
        double CustomSetting4 { [DispId(42), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(42), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(43)]
        double CustomSetting5 { [DispId(43), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(43), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(44)]
        double CustomSetting6 { [DispId(44), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(44), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(45)]
        double CustomSetting7 { [DispId(45), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(45), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(46)]
        double CustomSetting8 { [DispId(46), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(46), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(47)]
        double CustomSetting9 { [DispId(47), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(47), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(48)]
        double CustomSetting10 { [DispId(48), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(48), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// A bool flag is followed by a double at the next dispatch ID. Each is read and written
        /// independently through its own accessor, so setting one does not change the other from
        /// the managed side.
        /// </summary>
        [DispId(49)]
        bool LimitDistanceBetweenPoints { [DispId(49), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(49), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(50)]
        double MaxDistanceBetweenPoints { [DispId(50), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(50), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(51)]
        bool ApproachInsideBoundary { [DispId(51), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(51), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(52)]
        EspritConstants.espRetractOptimizationMode OptimizationMode { [DispId(52), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(52), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(53)]
        double ReferenceDepthOfCut { [DispId(53), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(53), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(54)]
        bool AutoTilt { [DispId(54), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(54), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(55)]
        double MaximumTiltAngle { [DispId(55), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(55), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(56)]
        double ShankClearance { [DispId(56), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(56), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(57)]
        double CollisionTolerance { [DispId(57), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(57), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(58)]
        bool EnableSmoothing { [DispId(58), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(58), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(59)]
        double SmoothingDistance { [DispId(59), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(59), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// The second array-valued setting follows the same pattern as dispatch ID 21. It uses an
        /// explicit get_ method under dispatch ID 60, so C# callers cannot use property syntax for
        /// it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(60)]
        Array get_RapidLinksStrategies();

        /// <summary>
        /// As with set_ApproachStrategies, the ref parameter lets the native side hand back a
        /// replaced array. The setter and getter share dispatch ID 60, and they occupy two adjacent
        /// vtable slots that must stay in this order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(60)]
        void set_RapidLinksStrategies([In] ref Array pVal);

        /// <summary>
        /// Dispatch IDs resume at 61 right after the array pair, keeping the dispatch numbering
        /// unbroken from 1 to 63.
        /// </summary>
        [DispId(61)]
        double HolderClearance { [DispId(61), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(61), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(62)]
        EspritConstants.espMill3DOutputZValue OutputZValue { [DispId(62), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(62), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// This is the last member, at dispatch ID 63. Any member added must come after it, so that
        /// every earlier vtable slot keeps its position.
        /// </summary>
        [DispId(63)]
        bool EnableRTCP { [DispId(63), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(63), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
    }
}
