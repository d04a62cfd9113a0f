/*
 * Declares a COM interface through which managed code reads and writes the settings of a native
 * lathe grooving tool object. The interface holds no state of its own, and the runtime forwards
 * every accessor to the underlying COM object. Each of the 61 properties has a getter and a setter
 * that share one dispatch identifier, and these are numbered 1 through 61 in declaration order.
 * Callers can therefore bind either through the vtable or by DISPID through IDispatch. Strings
 * cross the boundary as BSTRs, while doubles, ints and the enum types from EspritConstants pass by
 * value. The declarations impose no call order: once an object has been cast to this interface,
 * any property can be read or set on its own.
 */
namespace EspritTechnology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EspritConstants;

    /// <summary>
    /// ComImport with the Guid makes the runtime use that GUID as the interface ID when a COM
    /// object is cast to this type, so the cast throws InvalidCastException if the object does not
    /// answer QueryInterface for it. No InterfaceType attribute is given, so the default dual
    /// layout applies, and the declaration order of members fixes the vtable slots. TypeLibType
    /// 4288 is 0x10C0, the sum of FDispatchable (0x1000), FNonExtensible (0x80) and FDual (0x40).
    /// </summary>
    [ComImport]
    [TypeLibType(4288)]
    [Guid("C988E397-0E2E-4AF7-91CA-F9A15837F865")]
    public interface IToolLatheMiniGrooving
    {
        /// <summary>
        /// Both accessors marshal the text as a BSTR, the same treatment as the six other string
        /// properties: HolderComment, HolderID, InsertComment, InsertID, ToolID and ToolMaterial.
        /// </summary>
        [DispId(1)]
        string Comment { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [param: MarshalAs(UnmanagedType.BStr), In] set; }
        /// <summary>
        /// Enum-typed properties such as this one carry no MarshalAs attribute, so the value
        /// travels as its underlying integer. The managed declaration performs no range check, so
        /// an integer cast to the enum reaches the native object as is.
        /// </summary>
        [DispId(2)]
        espGrooveToolControlEdge ControlEdge { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] [param: In] set; }
        [DispId(3)]
        espCoolantType Coolant { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [param: In] set; }
        /// <summary>
        /// CustomSetting1 through CustomSetting10 take DispIds equal to their suffix plus three.
        /// For example, CustomSetting7 is DispId 10 and CustomSetting10 is DispId 13, which matters
        /// to late-bound callers that address them by number.
        /// </summary>
        [DispId(4)]
        double CustomSetting1 { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] [param: In] set; }
        [DispId(5)]
        double CustomSetting2 { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] [param: In] set; }
        [DispId(6)]
        double CustomSetting3 { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] [param: In] set; }
        [DispId(7)]
        double CustomSetting4 { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] [param: In] set; }
        [DispId(8)]
        double CustomSetting5 { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] [param: In] set; }
        [DispId(9)]
        double CustomSetting6 { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] [param: In] set; }
        [DispId(10)]
        double CustomSetting7 { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] [param: In] set; }
        [DispId(11)]
        double CustomSetting8 { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(11)] [param: In] set; }
        [DispId(12)]
        double CustomSetting9 { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] [param: In] set; }
        [DispId(13)]
        double CustomSetting10 { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] [param: In] set; }
        [DispId(14)]
        int EdgeShiftRegister { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(14)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(14)] [param: In] set; }
        [DispId(15)]
        espHolderBoringBarTypes HolderBoringBarType { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] [param: In] set; }
        /// <summary>
        /// From here on most DispIds are written in hexadecimal, 0x10 being 16, while a few later
        /// ones (20, 30, 40, 60) are decimal; the sequence stays consecutive either way. The
        /// property and both of its accessors repeat the same value, so a change must be made in
        /// all three places.
        /// </summary>
        [DispId(0x10)]
        espHolderClampStyles HolderClampStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x10)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x10)] [param: In] set; }
        [DispId(0x11)]
        string HolderComment { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x11)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x11)] [param: MarshalAs(UnmanagedType.BStr), In] set; }
        /// <summary>
        /// HolderDimensionA to HolderDimensionF occupy consecutive DispIds 0x12 to 0x17, that is 18
        /// to 23, with HolderDimensionC written in decimal as 20.
        /// </summary>
        [DispId(0x12)]
        double HolderDimensionA { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x12)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x12)] [param: In] set; }
        [DispId(0x13)]
        double HolderDimensionB { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x13)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x13)] [param: In] set; }
        [DispId(20)]
        double HolderDimensionC { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(20)] [param: In] set; }
        [DispId(0x15)]
        double HolderDimensionD { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x15)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x15)] [param: In] set; }
        [DispId(0x16)]
        double HolderDimensionE { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x16)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x16)] [param: In] set; }
        [DispId(0x17)]
        double HolderDimensionF { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x17)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x17)] [param: In] set; }
        [DispId(0x18)]
        espHolderHand HolderHand { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x18)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x18)] [param: In] set; }
        [DispId(0x19)]
        string HolderID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x19)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x19)] [param: MarshalAs(UnmanagedType.BStr), In] set; }
        [DispId(0x1a)]
        double HolderLeadAngle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x1a)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x1a)] [param: In] set; }
        [DispId(0x1b)]
        double HolderShankDiameter { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x1b)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x1b)] [param: In] set; }
        [DispId(0x1c)]
        espHolderStyle HolderStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x1c)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x1c)] [param: In] set; }
        [DispId(0x1d)]
        espHolderType HolderType { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x1d)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x1d)] [param: In] set; }
        [DispId(30)]
        string InsertComment { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(30)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(30)] [param: MarshalAs(UnmanagedType.BStr), In] set; }
        [DispId(0x1f)]
        string InsertID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x1f)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x1f)] [param: MarshalAs(UnmanagedType.BStr), In] set; }
        [DispId(0x20)]
        double InsertLength { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x20)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x20)] [param: In] set; }
        [DispId(0x21)]
        espInsertShape InsertShape { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x21)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x21)] [param: In] set; }
        [DispId(0x22)]
        espInsertType InsertType { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x22)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x22)] [param: In] set; }
        [DispId(0x23)]
        double InsertWidth { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x23)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x23)] [param: In] set; }
        /// <summary>
        /// LatheToolOrientation and LatheToolOrientationAngle are separate properties with their
        /// own DispIds, 36 and 37. Nothing in this declaration links them, so whether setting one
        /// affects the other is up to the native object.
        /// </summary>
        [DispId(0x24)]
        espLatheToolOrientation LatheToolOrientation { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x24)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x24)] [param: In] set; }
        [DispId(0x25)]
        double LatheToolOrientationAngle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x25)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x25)] [param: In] set; }
        [DispId(0x26)]
        int LengthCompRegister { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x26)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x26)] [param: In] set; }
        [DispId(0x27)]
        double ReliefAngle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x27)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x27)] [param: In] set; }
        /// <summary>
        /// SimulationColor is declared as a plain int rather than a color type, so how any
        /// components are packed into that integer is left to the caller and the native object.
        /// </summary>
        [DispId(40)]
        int SimulationColor { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(40)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(40)] [param: In] set; }
        [DispId(0x29)]
        espSpindleDirection SpindleDirection { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x29)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x29)] [param: In] set; }
        [DispId(0x2a)]
        int StationID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x2a)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x2a)] [param: In] set; }
        [DispId(0x2b)]
        double ToolAngle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x2b)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x2b)] [param: In] set; }
        [DispId(0x2c)]
        string ToolID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x2c)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x2c)] [param: MarshalAs(UnmanagedType.BStr), In] set; }
        [DispId(0x2d)]
        string ToolMaterial { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x2d)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x2d)] [param: MarshalAs(UnmanagedType.BStr), In] set; }
        /// <summary>
        /// These accessors list DispId and MethodImpl inside one bracket and in a different order
        /// from most others. Attribute order has no effect, so they bind and behave like every
        /// other accessor.
        /// </summary>
        [DispId(0x2e)]
        espGrooveToolCompensation ToolNoseCompensation { [DispId(0x2e), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)] [param: In] set; }
        [DispId(0x2f)]
        double ToolNoseRadius { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x2f)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x2f)] [param: In] set; }
        [DispId(0x30)]
        double ToolNoseWidth { [DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)] [param: In] set; }
        [DispId(0x31)]
        int ToolNumber { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x31)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x31)] [param: In] set; }
        /// <summary>
        /// ToolShiftX, ToolShiftY and ToolShiftZ are three independent doubles at DispIds 0x32 to
        /// 0x34, that is 50 to 52. Setting one through this interface does not require setting the
        /// others.
        /// </summary>
        [DispId(0x32)]
        double ToolShiftX { [DispId(0x32), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x32), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(0x33)]
        double ToolShiftY { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x33)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x33)] [param: In] set; }
        [DispId(0x34)]
        double ToolShiftZ { [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)] [param: In] set; }
        [DispId(0x35)]
        espToolType ToolStyle { [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)] [param: In] set; }
        [DispId(0x36)]
        espUnitType ToolUnit { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x36)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x36)] [param: In] set; }
        [DispId(0x37)]
        int TurretID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x37)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x37)] [param: In] set; }
        /// <summary>
        /// The three doubles here and the three espToolChangeMovementType properties that follow
        /// use consecutive DispIds 56 to 61. Each value is read or written by its own property
        /// call, one axis at a time.
        /// </summary>
        [DispId(0x38)]
        double XTCLocation { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x38)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x38)] [param: In] set; }
        [DispId(0x39)]
        double YTCLocation { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x39)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x39)] [param: In] set; }
        [DispId(0x3a)]
        double ZTCLocation { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x3a)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x3a)] [param: In] set; }
        [DispId(0x3b)]
        espToolChangeMovementType XTCMovement { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x3b)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x3b)] [param: In] set; }
        [DispId(60)]
        espToolChangeMovementType YTCMovement { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(60)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(60)] [param: In] set; }
        /// <summary>
        /// ZTCMovement ends the interface at DispId 0x3d, which is 61. A new member placed after it
        /// with a new DispId leaves the existing vtable slots and dispatch IDs unchanged, whereas
        /// inserting or reordering members would shift them.
        /// </summary>
        [DispId(0x3d)]
        espToolChangeMovementType ZTCMovement { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x3d)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0x3d)] [param: In] set; }
    }
}
