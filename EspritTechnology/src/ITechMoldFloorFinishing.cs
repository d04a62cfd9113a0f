/*
 * Declares the managed side of a COM interface that holds machining operation settings: step-over,
 * slope angles, Z limits, feeds, clearances, tilt, smoothing and link strategies. Each accessor is
 * marked InternalCall and has no managed body, so the runtime callable wrapper forwards every read
 * and write to the COM object. Callers get an instance from the COM side and cast it to this
 * interface. Late-bound callers reach members by DispId, while early-bound callers go through
 * vtable slots in declaration order. Both the IDs and the member order must therefore stay as they
 * are.
 */
namespace EspritTechnology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the IID that the runtime passes to QueryInterface when an object is cast to this
    /// type; if the object does not support it, the cast throws InvalidCastException. With
    /// ComImport and no InterfaceType attribute, the interface defaults to dual. Reordering,
    /// inserting or removing members shifts every later vtable slot and breaks early-bound calls.
    /// </summary>
    [ComImport, Guid("D4E7878C-B88B-40F4-8B47-A19DB84654D0"), TypeLibType(4288)]
    public interface ITechMoldFloorFinishing
    {
        /// <summary>
        /// The getter and setter share DispId 1, because IDispatch tells them apart by the
        /// property-get or property-put flag, not by ID.
        /// </summary>
        [DispId(1)]
        double StepOver { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// This is a 32-bit int, unlike the double StepOver. The declaration places no range on it
        /// and does not link it to StepOver. If the setter returns a failing HRESULT, it is thrown
        /// as a managed exception.
        /// </summary>
        [DispId(2)]
        int StepPercentOfDiameter { [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Nothing here checks that MinimumSlopeAngle stays at or below MaximumSlopeAngle; that
        /// pair is passed through as two independent doubles.
        /// </summary>
        [DispId(3)]
        double MinimumSlopeAngle { [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(4)]
        double MaximumSlopeAngle { [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(5)]
        double SlopeLimitOffset { [DispId(5), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(5), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(6)]
        bool RoundAllCorners { [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// TopZLimit and BottomZLimit are also independent doubles with no ordering check at this
        /// level.
        /// </summary>
        [DispId(7)]
        double TopZLimit { [DispId(7), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(7), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(8)]
        double BottomZLimit { [DispId(8), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(8), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Enum-typed properties cross as the enum's underlying integer. An integer cast to the
        /// enum type compiles even if it matches no defined member, and it is passed through
        /// unchecked.
        /// </summary>
        [DispId(9)]
        EspritConstants.espMoldRoughingMachiningStrategy MachiningStrategy { [DispId(9), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(9), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(10)]
        EspritConstants.espMoldPositionOnModelLimit PositionOnModelLimit { [DispId(10), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(10), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(11)]
        double ModelLimitOffset { [DispId(11), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(11), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// String accessors marshal as BSTR in both directions; a null string crosses as a null
        /// BSTR.
        /// </summary>
        [DispId(12)]
        string BoundaryProfiles { [return: MarshalAs(UnmanagedType.BStr)] [DispId(12), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [DispId(12), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(13)]
        EspritConstants.espMoldPositionOnBoundaryProfile PositionOnBoundaryProfile { [DispId(13), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(13), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// The array settings are declared as a get_/set_ method pair marked SpecialName rather
        /// than as a C# property, because a property setter cannot take a ref parameter. Callers
        /// invoke these methods directly. The SAFEARRAY comes back as an untyped System.Array, so
        /// callers must cast its elements.
        /// </summary>
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        Array get_ApproachStrategies();
        /// <summary>
        /// Because the array is passed by ref, the caller must supply an assignable variable rather
        /// than an expression.
        /// </summary>
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_ApproachStrategies([In] ref Array pVal);
        [DispId(15)]
        string OperationName { [return: MarshalAs(UnmanagedType.BStr)] [DispId(15), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [DispId(15), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// The DispIds switch to hex notation here: 0x10 is 16, which directly follows 15 on
        /// OperationName, so the numbering stays contiguous.
        /// </summary>
        [DispId(0x10)]
        string ToolID { [return: MarshalAs(UnmanagedType.BStr)] [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x11)]
        string Comment { [return: MarshalAs(UnmanagedType.BStr)] [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// SpindleSpeedRPM and SpindleSpeedSPM are separate ints, and this declaration does nothing
        /// to keep them consistent with each other.
        /// </summary>
        [DispId(0x12)]
        int SpindleSpeedRPM { [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x13)]
        int SpindleSpeedSPM { [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// DispId 20 is decimal for 0x14, so it slots between 0x13 and 0x15 even though the
        /// notation changes.
        /// </summary>
        [DispId(20)]
        double FeedratePM { [DispId(20), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(20), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x15)]
        double FeedratePT { [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// LateralFeedRatePercent and PlungeFeedRatePercent are plain doubles; no percent range is
        /// enforced on the managed side.
        /// </summary>
        [DispId(0x16)]
        double LateralFeedRatePercent { [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x17)]
        double PlungeFeedRatePercent { [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Without a MarshalAs attribute, bool on a COM interface marshals as VARIANT_BOOL, where
        /// true is -1 and false is 0.
        /// </summary>
        [DispId(0x18)]
        bool UseFeedSpeedKB { [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// TypeOfCut is a BSTR string rather than an enum, so no value set is enforced here.
        /// </summary>
        [DispId(0x19)]
        string TypeOfCut { [return: MarshalAs(UnmanagedType.BStr)] [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x1a)]
        double Tolerance { [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x1b)]
        double StockAllowanceWalls { [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x1c)]
        double StockAllowanceFloors { [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x1d)]
        double FullClearance { [DispId(0x1d), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x1d), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// DispId 30 is 0x1e, filling the gap between FullClearance at 0x1d and RetractOptimization
        /// at 0x1f.
        /// </summary>
        [DispId(30)]
        double Clearance { [DispId(30), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(30), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x1f)]
        EspritConstants.espMoldRetractOptimization RetractOptimization { [DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// CustomSetting1 through CustomSetting10 take DispIds 0x20 to 0x29, which is 32 to 41.
        /// CustomSetting9 is written in decimal as 40 but stays in sequence.
        /// </summary>
        [DispId(0x20)]
        double CustomSetting1 { [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x21)]
        double CustomSetting2 { [DispId(0x21), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x21), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x22)]
        double CustomSetting3 { [DispId(0x22), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x22), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x23)]
        double CustomSetting4 { [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x24)]
        double CustomSetting5 { [DispId(0x24), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x24), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x25)]
        double CustomSetting6 { [DispId(0x25), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x25), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x26)]
        double CustomSetting7 { [DispId(0x26), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x26), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x27)]
        double CustomSetting8 { [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(40)]
        double CustomSetting9 { [DispId(40), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(40), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x29)]
        double CustomSetting10 { [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// LimitDistanceBetweenPoints and MaxDistanceBetweenPoints are declared independently;
        /// setting one does not change the other through this interface.
        /// </summary>
        [DispId(0x2a)]
        bool LimitDistanceBetweenPoints { [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x2b)]
        double MaxDistanceBetweenPoints { [DispId(0x2b), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x2b), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x2c)]
        bool ApproachInsideBoundary { [DispId(0x2c), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x2c), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// OptimizationMode uses a different enum type from RetractOptimization at 0x1f, and each
        /// holds its own value.
        /// </summary>
        [DispId(0x2d)]
        EspritConstants.espRetractOptimizationMode OptimizationMode { [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x2e)]
        double ReferenceDepthOfCut { [DispId(0x2e), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x2e), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x2f)]
        bool AutoTilt { [DispId(0x2f), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x2f), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x30)]
        double MaximumTiltAngle { [DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x31)]
        double ShankClearance { [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// DispId 50 is decimal for 0x32, keeping the sequence contiguous after ShankClearance at
        /// 0x31.
        /// </summary>
        [DispId(50)]
        double CollisionTolerance { [DispId(50), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(50), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x33)]
        bool EnableSmoothing { [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x34)]
        double SmoothingDistance { [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// This follows the same method-pair pattern as ApproachStrategies, for the same reason:
        /// the setter takes ref Array.
        /// </summary>
        [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        Array get_RapidLinksStrategies();
        /// <summary>
        /// As with set_ApproachStrategies, the ref Array parameter means the caller must pass an
        /// assignable variable.
        /// </summary>
        [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_RapidLinksStrategies([In] ref Array pVal);
        [DispId(0x36)]
        double HolderClearance { [DispId(0x36), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x36), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x37)]
        EspritConstants.espMill3DOutputZValue OutputZValue { [DispId(0x37), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x37), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// EnableRTCP is the last vtable slot, with DispId 0x38, which is 56. Any new member must
        /// be appended after it so that existing slots keep their positions.
        /// </summary>
        [DispId(0x38)]
        bool EnableRTCP { [DispId(0x38), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x38), MethodImpl(MethodImplOptions.InternalCall)] set; }
    }
}
