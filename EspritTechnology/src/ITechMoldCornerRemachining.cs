/*
 * Declares a managed view of a COM dual interface that holds the settings of a mold corner
 * remachining operation, so .NET code can read and write them on an object created by the native
 * component. Nothing is implemented here: every accessor has no managed body, and the runtime
 * turns each call into a COM call on the underlying object. Early-bound calls go through the
 * object's vtable, and late-bound calls go through IDispatch using the DispId numbers. The members
 * are independent property accessors with no shared managed state, so any checking of values, or
 * any dependence between settings, is left to the COM object. Two array-valued settings are
 * exposed as explicit get_/set_ method pairs instead of properties.
 */
using System;
using EspritConstants;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
    /// <summary>
    /// ComImport together with the Guid tells the runtime that this interface is defined in COM.
    /// Casting a runtime-callable wrapper to it performs QueryInterface for this IID, so the Guid
    /// must match the type library exactly or the cast fails. Because early-bound calls use vtable
    /// slots, declaration order is the slot order: each getter comes before its setter, in
    /// sequence. Reordering, inserting or removing a member shifts every later slot and sends calls
    /// to the wrong native method. FNonExtensible means the dispatch members are fixed to those
    /// described and cannot grow at run time.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("477729BD-8A25-462D-B1A8-0CBEA5B348BC")]
    public interface ITechMoldCornerRemachining
    {
        /// <summary>
        /// The getter and setter share DispId 1 because, under IDispatch, they are one member
        /// invoked as property-get or property-put. Both accessors must carry the same number, and
        /// it must match the type library. A double crosses the boundary by value as an 8-byte
        /// float.
        /// </summary>
        [DispId(1)]
        double StepOver
        {
            // InternalCall marks an accessor with no managed body; on a ComImport interface the
            // runtime supplies the call by dispatching to the COM object.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1)]
            get;
            // [In] marshals the value only into the COM object; nothing is copied back to the
            // caller.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(1)]
            set;
        }

        /// <summary>
        /// The int is a 32-bit signed value, so only whole-number percentages can pass through this
        /// member. Fractions must be rounded by the caller before setting it.
        /// </summary>
        [DispId(2)]
        int StepPercentOfDiameter
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(2)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(2)]
            set;
        }

        [DispId(3)]
        double MaximumCornerAngle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(3)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(3)]
            set;
        }

        /// <summary>
        /// The BStr marshaling on the getter converts the returned BSTR into a managed string and
        /// frees the native copy. The setter's BStr marshaling builds a new BSTR from the managed
        /// string for the duration of the call. A null string is passed as a null BSTR, which is
        /// not the same as an empty one.
        /// </summary>
        [DispId(4)]
        string ReferenceTool
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            [DispId(4)]
            set;
        }

        /// <summary>
        /// TopZLimit and BottomZLimit are separate doubles. Nothing in this declaration checks that
        /// one is above the other, so set both when changing the range.
        /// </summary>
        [DispId(5)]
        double TopZLimit
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(5)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(5)]
            set;
        }

        [DispId(6)]
        double BottomZLimit
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(6)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(6)]
            set;
        }

        /// <summary>
        /// In COM interop a bool defaults to VARIANT_BOOL, where true is -1 and false is 0. The
        /// marshaler converts in both directions, which is why no MarshalAs is needed on this or
        /// the other bool members.
        /// </summary>
        [DispId(7)]
        bool ZLevelCutOnVerticalCorners
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(7)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(7)]
            set;
        }

        /// <summary>
        /// The enum comes from EspritConstants and is marshaled as its underlying integer. A value
        /// cast from an undefined number still passes through this layer without error; whether it
        /// is accepted depends on the COM object.
        /// </summary>
        [DispId(8)]
        espMoldVerticalCornerStrategy VerticalCornerStrategy
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(8)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(8)]
            set;
        }

        [DispId(9)]
        double IncrementalDepth
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(9)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(9)]
            set;
        }

        /// <summary>
        /// This property and HorizontalCornerCuttingStrategy use the same enum type, so the
        /// vertical and horizontal settings take the same set of values but are stored as separate
        /// members.
        /// </summary>
        [DispId(10)]
        espMoldCornerCuttingStrategy VerticalCornerCuttingStrategy
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(10)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(10)]
            set;
        }

        [DispId(11)]
        espMoldHorizontalCornerStrategy HorizontalCornerStrategy
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(11)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(11)]
            set;
        }

        [DispId(12)]
        espMoldHorizontalCornerPassMovement HorizontalCornerPassMovement
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(12)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(12)]
            set;
        }

        [DispId(13)]
        espMoldCornerCuttingStrategy HorizontalCornerCuttingStrategy
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(13)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(13)]
            set;
        }

        /// <summary>
        /// The minimum and maximum vertical corner angles, like the horizontal pair below them, are
        /// unrelated members in this declaration. To change a range, set both ends, because nothing
        /// here updates one from the other.
        /// </summary>
        [DispId(14)]
        double MinimumVerticalCornerAngle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(14)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(14)]
            set;
        }

        [DispId(15)]
        double MaximumVerticalCornerAngle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(15)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(15)]
            set;
        }

        [DispId(16)]
        double MinimumHorizontalCornerAngle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(16)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(16)]
            set;
        }

        [DispId(17)]
        double MaximumHorizontalCornerAngle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(17)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(17)]
            set;
        }

        [DispId(18)]
        bool RoundAllCorners
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(18)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(18)]
            set;
        }

        [DispId(19)]
        double CornerRoundingTolerance
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(19)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(19)]
            set;
        }

        [DispId(20)]
        bool ApplySmoothLinks
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(20)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(20)]
            set;
        }

        [DispId(21)]
        double LinkDistance
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(21)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(21)]
            set;
        }

        /// <summary>
        /// MinimumSlopeAngle and MaximumSlopeAngle follow the same pattern: two independent doubles
        /// with no ordering enforced on this side.
        /// </summary>
        [DispId(22)]
        double MinimumSlopeAngle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(22)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(22)]
            set;
        }

        [DispId(23)]
        double MaximumSlopeAngle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(23)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(23)]
            set;
        }

        [DispId(24)]
        espMoldPositionOnModelLimit PositionOnModelLimit
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(24)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(24)]
            set;
        }

        [DispId(25)]
        double ModelLimitOffset
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(25)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(25)]
            set;
        }

        /// <summary>
        /// BoundaryProfiles is carried as a single BSTR. Any structure inside the string is not
        /// described by the interface and passes through the marshaler unchanged.
        /// </summary>
        [DispId(26)]
        string BoundaryProfiles
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(26)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            [DispId(26)]
            set;
        }

        [DispId(27)]
        espMoldPositionOnBoundaryProfile PositionOnBoundaryProfile
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(27)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(27)]
            set;
        }

        /// <summary>
        /// This array setting is declared as raw accessor methods rather than a C# property because
        /// its setter takes the value by ref, which a property setter cannot do. Callers therefore
        /// call get_ApproachStrategies() and set_ApproachStrategies(ref value) directly. Both
        /// methods share DispId 28, so late-bound clients still see one property, and SpecialName
        /// marks them as accessor-style methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(28)]
        Array get_ApproachStrategies();

        /// <summary>
        /// The ref matches the native signature, where the parameter is passed by pointer; changing
        /// it to by-value would no longer match the vtable slot. The argument must be a variable of
        /// type Array. [In] restricts marshaling to the inbound direction.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(28)]
        void set_ApproachStrategies([In] ref Array pVal);

        /// <summary>
        /// OperationName, ToolID and Comment use the same BSTR conversion as ReferenceTool,
        /// including the distinction between a null and an empty string.
        /// </summary>
        [DispId(29)]
        string OperationName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(29)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            [DispId(29)]
            set;
        }

        [DispId(30)]
        string ToolID
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(30)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            [DispId(30)]
            set;
        }

        [DispId(31)]
        string Comment
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(31)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            [DispId(31)]
            set;
        }

        /// <summary>
        /// SpindleSpeedRPM and SpindleSpeedSPM are separate 32-bit integers. Nothing in this
        /// declaration derives one from the other, so each is read and written on its own.
        /// </summary>
        [DispId(32)]
        int SpindleSpeedRPM
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(32)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(32)]
            set;
        }

        [DispId(33)]
        int SpindleSpeedSPM
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(33)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(33)]
            set;
        }

        /// <summary>
        /// FeedratePM and FeedratePT are likewise two independent doubles with no conversion
        /// between them at this layer.
        /// </summary>
        [DispId(34)]
        double FeedratePM
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(34)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(34)]
            set;
        }

        [DispId(35)]
        double FeedratePT
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(35)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(35)]
            set;
        }

        /// <summary>
        /// Unlike StepPercentOfDiameter, the lateral and plunge feed percentages are doubles, so
        /// fractional percentages pass through unchanged.
        /// </summary>
        [DispId(36)]
        double LateralFeedRatePercent
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(36)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(36)]
            set;
        }

        [DispId(37)]
        double PlungeFeedRatePercent
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(37)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(37)]
            set;
        }

        [DispId(38)]
        bool UseFeedSpeedKB
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(38)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(38)]
            set;
        }

        [DispId(39)]
        string TypeOfCut
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(39)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            [DispId(39)]
            set;
        }

        /// <summary>
        /// Tolerance, StockAllowance and the two clearance values are plain doubles. Units and sign
        /// rules are not stated by the interface, and no checks are applied here.
        /// </summary>
        [DispId(40)]
        double Tolerance
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(40)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(40)]
            set;
        }

        [DispId(41)]
        double StockAllowance
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(41)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(41)]
            set;
        }

        [DispId(42)]
        double FullClearance
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(42)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(42)]
            set;
        }

        [DispId(43)]
        double Clearance
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(43)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(43)]
            set;
        }

        /// <summary>
        /// RetractOptimization uses espMoldRetractOptimization, while OptimizationMode (DispId 58)
        /// uses espRetractOptimizationMode. These are different enum types, so a value of one
        /// cannot be assigned to the other without an explicit cast.
        /// </summary>
        [DispId(44)]
        espMoldRetractOptimization RetractOptimization
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(44)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(44)]
            set;
        }

        /// <summary>
        /// CustomSetting1 to CustomSetting10 are ten generic doubles with consecutive DispIds 45 to
        /// 54. They fill consecutive vtable slots, so they must stay in this order and none can be
        /// removed without shifting every later member.
        /// </summary>
        [DispId(45)]
        double CustomSetting1
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(45)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(45)]
            set;
        }

        [DispId(46)]
        double CustomSetting2
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(46)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(46)]
            set;
        }

        [DispId(47)]
        double CustomSetting3
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(47)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(47)]
            set;
        }

        [DispId(48)]
        double CustomSetting4
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(48)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(48)]
            set;
        }

        [DispId(49)]
        double CustomSetting5
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(49)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(49)]
            set;
        }

        [DispId(50)]
        double CustomSetting6
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(50)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(50)]
            set;
        }

        [DispId(51)]
        double CustomSetting7
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(51)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(51)]
            set;
        }

        [DispId(52)]
        double CustomSetting8
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(52)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(52)]
            set;
        }

        [DispId(53)]
        double CustomSetting9
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(53)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(53)]
            set;
        }

        [DispId(54)]
        double CustomSetting10
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(54)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(54)]
            set;
        }

        /// <summary>
        /// The flag and MaxDistanceBetweenPoints (DispId 56) are separate members. Setting the
        /// distance does not turn the flag on from this side.
        /// </summary>
        [DispId(55)]
        bool LimitDistanceBetweenPoints
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(55)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(55)]
            set;
        }

        [DispId(56)]
        double MaxDistanceBetweenPoints
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(56)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(56)]
            set;
        }

        [DispId(57)]
        bool ApproachInsideBoundary
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(57)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(57)]
            set;
        }

        /// <summary>
        /// This enum differs from the one used by RetractOptimization; see the note there before
        /// copying values between the two.
        /// </summary>
        [DispId(58)]
        espRetractOptimizationMode OptimizationMode
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(58)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(58)]
            set;
        }

        /// <summary>
        /// ReferenceDepthOfCut and ReferenceToolRadius are doubles stored independently of the
        /// ReferenceTool string and the UseReferenceTool flag. This declaration does not tie them
        /// together.
        /// </summary>
        [DispId(59)]
        double ReferenceDepthOfCut
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(59)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(59)]
            set;
        }

        [DispId(60)]
        double ReferenceToolRadius
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(60)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(60)]
            set;
        }

        [DispId(61)]
        bool UseReferenceTool
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(61)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(61)]
            set;
        }

        /// <summary>
        /// AutoTilt is a VARIANT_BOOL flag, and MaximumTiltAngle is a separate double. Setting one
        /// does not change the other here.
        /// </summary>
        [DispId(62)]
        bool AutoTilt
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(62)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(62)]
            set;
        }

        [DispId(63)]
        double MaximumTiltAngle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(63)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(63)]
            set;
        }

        [DispId(64)]
        double ShankClearance
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(64)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(64)]
            set;
        }

        [DispId(65)]
        double CollisionTolerance
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(65)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(65)]
            set;
        }

        /// <summary>
        /// EnableSmoothing and SmoothingDistance follow the flag-plus-value pattern. Each crosses
        /// the boundary in its own call.
        /// </summary>
        [DispId(66)]
        bool EnableSmoothing
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(66)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(66)]
            set;
        }

        [DispId(67)]
        double SmoothingDistance
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(67)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(67)]
            set;
        }

        /// <summary>
        /// RapidLinksStrategies follows the same get_/set_ method pattern as ApproachStrategies,
        /// with both methods sharing DispId 68, because its setter also takes the array by ref.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(68)]
        Array get_RapidLinksStrategies();

        /// <summary>
        /// As with set_ApproachStrategies, the argument must be an Array variable passed by ref to
        /// match the native pointer parameter, and [In] limits marshaling to the inbound direction.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(68)]
        void set_RapidLinksStrategies([In] ref Array pVal);

        [DispId(69)]
        double HolderClearance
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(69)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(69)]
            set;
        }

        /// <summary>
        /// OutputZValue uses the espMill3DOutputZValue enum from EspritConstants and is marshaled
        /// as its underlying integer, like the other enum members.
        /// </summary>
        [DispId(70)]
        espMill3DOutputZValue OutputZValue
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(70)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(70)]
            set;
        }

        /// <summary>
        /// EnableRTCP carries the highest DispId, 71, and occupies the last vtable slot. Members
        /// declared after it would take later slots and leave all earlier ones where they are.
        /// </summary>
        [DispId(71)]
        bool EnableRTCP
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(71)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [DispId(71)]
            set;
        }
    }
}
