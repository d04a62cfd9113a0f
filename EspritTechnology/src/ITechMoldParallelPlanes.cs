/*
 * Declares a COM-imported interface through which managed code reads and writes the settings of
 * one machining-operation object held by the native side, with no logic of its own. Every member
 * is a getter and setter pair that the runtime forwards to the COM object, so each value read or
 * written is whatever that object holds or accepts. The settings are doubles, whole numbers,
 * booleans, BSTR strings, enums from EspritConstants and three Array-valued lists. Dispatch IDs
 * run without gaps from 1 to 74, partly written in hex, and getters and setters of one setting
 * share an ID.
 */
namespace EspritTechnology
{
    using EspritConstants;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes the runtime bind the interface to the native interface of
    /// that identity, so the Guid must stay exactly as written or casts from the COM object fail.
    /// Because no InterfaceType attribute is given, the interface is treated as dual, and member
    /// declaration order must follow the native vtable order; reordering or inserting members
    /// shifts every later call to the wrong slot. The TypeLibType value is kept as it stands.
    /// </summary>
    [ComImport, TypeLibType((short) 4288), Guid("A6946802-A8B8-4DC7-AA79-FCA7D7C2BCC8")]
    public interface ITechMoldParallelPlanes
    {
        /// <summary>
        /// The DispId on the property and on each accessor is the same, so late-bound and
        /// early-bound calls reach one setting; a bool in a COM interface method marshals by
        /// default as a VARIANT_BOOL.
        /// </summary>
        [DispId(1)]
        bool VaryStepByScallop { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(2)]
        double StepOver { [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Declared as int, so only whole percentages can be passed or read back; this value and
        /// StepOver are separate members, and nothing in this interface ties one to the other.
        /// </summary>
        [DispId(3)]
        int StepPercentOfDiameter { [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(4)]
        double ScallopHeight { [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(5)]
        double StartPointX { [DispId(5), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(5), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(6)]
        double StartPointY { [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(7)]
        double PassAngle { [DispId(7), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(7), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(8)]
        double MinimumSlopeAngle { [DispId(8), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(8), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(9)]
        double MaximumSlopeAngle { [DispId(9), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(9), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(10)]
        double SlopeLimitOffset { [DispId(10), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(10), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(11)]
        bool AlternateCutDirection { [DispId(11), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(11), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(12)]
        bool IncrementDepthLimit { [DispId(12), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(12), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(13)]
        double IncrementalDepth { [DispId(13), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(13), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(14)]
        double TopZLimit { [DispId(14), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(14), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(15)]
        double BottomZLimit { [DispId(15), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(15), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// The first enum-typed setting; enums cross the COM boundary as their underlying integers,
        /// and the CLR does not stop a caller from casting and passing a value that no named member
        /// of espMoldParallelPlanesMachiningDirection defines.
        /// </summary>
        [DispId(0x10)]
        espMoldParallelPlanesMachiningDirection MachiningDirection { [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x11)]
        bool CutConcaveRegion { [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x12)]
        espMoldParallelPlanesMachiningStrategy MachiningStrategy { [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x13)]
        double WallAngleLimit { [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// The ID is written in decimal here, between 0x13 and 0x15, yet it is simply 20 in the
        /// same continuous sequence; 30, 40, 50, 60 and 70 further down follow the same pattern.
        /// </summary>
        [DispId(20)]
        double ReconnectionDistance { [DispId(20), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(20), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x15)]
        bool RoundAllCorners { [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x16)]
        double CornerRadius { [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x17)]
        espMoldPositionOnModelLimit PositionOnModelLimit { [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x18)]
        double ModelLimitOffset { [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x19)]
        espMoldPositionOnCheckSurfaces PositionOnCheckSurface { [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x1a)]
        double CheckSurfaceOffset { [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Marshalled as a BSTR in both directions, so the runtime converts between the managed
        /// string and a native BSTR on every get and set; a null string crosses as a null BSTR.
        /// </summary>
        [DispId(0x1b)]
        string BoundaryProfiles { [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x1c)]
        espMoldPositionOnBoundaryProfile PositionOnBoundaryProfile { [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Declared as an explicit accessor pair rather than a property because the setter takes
        /// its Array by reference, which a C# property setter cannot express; SpecialName marks
        /// both methods as accessor-style members under dispatch ID 0x1d.
        /// </summary>
        [DispId(0x1d), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        Array get_ApproachStrategies();

        /// <summary>
        /// Pass the array by ref; [In] limits marshalling to the caller-to-callee direction, so the
        /// caller's array reference is not replaced on return, and the element type is not fixed by
        /// this declaration.
        /// </summary>
        [DispId(0x1d), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_ApproachStrategies([In] ref Array pVal);

        /// <summary>
        /// Same explicit get/set pattern as ApproachStrategies, under dispatch ID 30, with the
        /// Array returned by value from the getter.
        /// </summary>
        [DispId(30), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        Array get_FeedLinks();

        /// <summary>
        /// Setter counterpart of get_FeedLinks; it shares dispatch ID 30 and takes the array by
        /// reference with inward-only marshalling.
        /// </summary>
        [DispId(30), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_FeedLinks([In] ref Array pVal);

        /// <summary>
        /// This and the next two string settings are BSTR-marshalled like BoundaryProfiles.
        /// </summary>
        [DispId(0x1f)]
        string OperationName { [DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x20)]
        string ToolID { [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x21)]
        string Comment { [DispId(0x21), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x21), MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Declared as int, so spindle speeds are whole numbers; SpindleSpeedSPM below is a
        /// separate int member, and this interface does not derive either from the other.
        /// </summary>
        [DispId(0x22)]
        int SpindleSpeedRPM { [DispId(0x22), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x22), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x23)]
        int SpindleSpeedSPM { [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// FeedratePM and FeedratePT are independent double members; any conversion between them is
        /// up to the COM object.
        /// </summary>
        [DispId(0x24)]
        double FeedratePM { [DispId(0x24), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x24), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x25)]
        double FeedratePT { [DispId(0x25), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x25), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x26)]
        double LateralFeedRatePercent { [DispId(0x26), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x26), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x27)]
        double PlungeFeedRatePercent { [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(40)]
        bool UseFeedSpeedKB { [DispId(40), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(40), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Typed as a string rather than an enum, so the compiler checks nothing about its content,
        /// and what the COM object accepts is decided on its side.
        /// </summary>
        [DispId(0x29)]
        string TypeOfCut { [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x2a)]
        double Tolerance { [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x2b)]
        double StockAllowanceWalls { [DispId(0x2b), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x2b), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x2c)]
        double StockAllowanceFloors { [DispId(0x2c), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x2c), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x2d)]
        double FullClearance { [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x2e)]
        double Clearance { [DispId(0x2e), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x2e), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x2f)]
        espMoldRetractOptimization RetractOptimization { [DispId(0x2f), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x2f), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// First of ten double settings, CustomSetting1 through CustomSetting10, on consecutive IDs
        /// 0x30 to 0x39; the interface gives no meaning to any of them.
        /// </summary>
        [DispId(0x30)]
        double CustomSetting1 { [DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x31)]
        double CustomSetting2 { [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(50)]
        double CustomSetting3 { [DispId(50), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(50), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x33)]
        double CustomSetting4 { [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x34)]
        double CustomSetting5 { [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x35)]
        double CustomSetting6 { [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x36)]
        double CustomSetting7 { [DispId(0x36), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x36), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x37)]
        double CustomSetting8 { [DispId(0x37), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x37), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x38)]
        double CustomSetting9 { [DispId(0x38), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x38), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x39)]
        double CustomSetting10 { [DispId(0x39), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x39), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// LimitDistanceBetweenPoints and MaxDistanceBetweenPoints are separate members; setting
        /// one does not set the other through anything shown here.
        /// </summary>
        [DispId(0x3a)]
        bool LimitDistanceBetweenPoints { [DispId(0x3a), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x3a), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x3b)]
        double MaxDistanceBetweenPoints { [DispId(0x3b), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x3b), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(60)]
        bool ApproachInsideBoundary { [DispId(60), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(60), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x3d)]
        double TangentPassExtension { [DispId(0x3d), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x3d), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Uses espRetractOptimizationMode, a different enum type from RetractOptimization's
        /// espMoldRetractOptimization at ID 0x2f, so values of one cannot be assigned to the other
        /// without a cast.
        /// </summary>
        [DispId(0x3e)]
        espRetractOptimizationMode OptimizationMode { [DispId(0x3e), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x3e), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x3f)]
        double ReferenceDepthOfCut { [DispId(0x3f), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x3f), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x40)]
        bool AutoTilt { [DispId(0x40), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x40), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x41)]
        double MaximumTiltAngle { [DispId(0x41), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x41), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x42)]
        double ShankClearance { [DispId(0x42), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x42), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x43)]
        double CollisionTolerance { [DispId(0x43), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x43), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x44)]
        bool EnableSmoothing { [DispId(0x44), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x44), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x45)]
        double SmoothingDistance { [DispId(0x45), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x45), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Third Array-valued setting, again split into explicit get_ and set_ methods under
        /// dispatch ID 70 because the setter takes a by-ref Array.
        /// </summary>
        [DispId(70), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        Array get_RapidLinksStrategies();

        /// <summary>
        /// As with the other array setters, the argument is passed by reference with inward-only
        /// marshalling.
        /// </summary>
        [DispId(70), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_RapidLinksStrategies([In] ref Array pVal);

        [DispId(0x47)]
        double HolderClearance { [DispId(0x47), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x47), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Enum from the EspritConstants namespace like the other enum settings, and crosses the
        /// COM boundary as its underlying integer.
        /// </summary>
        [DispId(0x48)]
        espMill3DOutputZValue OutputZValue { [DispId(0x48), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x48), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(0x49)]
        bool RapidOver { [DispId(0x49), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x49), MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Highest dispatch ID, 0x4a or 74, and the last vtable slot; a new member belongs after
        /// this one, with the next unused ID, so existing slots and IDs keep their positions.
        /// </summary>
        [DispId(0x4a)]
        bool EnableRTCP { [DispId(0x4a), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x4a), MethodImpl(MethodImplOptions.InternalCall)] set; }
    }
}
