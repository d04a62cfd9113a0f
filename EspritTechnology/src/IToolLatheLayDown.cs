/*
 * Declares a COM interop contract through which managed code reads and writes the settings of one
 * lathe tool object held on the COM side. Each of the 61 properties is a get/set pair that the
 * runtime forwards to that object, so no managed state lives here and every read returns the
 * object's current value. Values cross as doubles, ints, BSTR strings or EspritConstants enums.
 * Member order and dispatch IDs must stay aligned with the COM type for calls to reach the right
 * native slots.
 */
namespace EspritTechnology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with a fixed Guid means the runtime never implements this interface; an instance
    /// comes from casting a COM object, and the cast throws InvalidCastException if the object does
    /// not expose this interface ID. With no InterfaceType attribute the interface is treated as
    /// dual, so early-bound calls use declaration order as vtable slots: inserting, removing or
    /// reordering a property shifts every later slot and routes calls to the wrong native method.
    /// </summary>
    [ComImport, TypeLibType((short) 0x10c0), Guid("F8739BDB-FDDB-4EDF-8F25-67D66C95511E")]
    public interface IToolLatheLayDown
    {
        /// <summary>
        /// Each property carries one DispId, repeated on its getter and setter, for late-bound
        /// IDispatch callers. MarshalAs BStr on the getter returns a COM BSTR, and string setter
        /// arguments on COM interfaces marshal as BSTR by default, so both directions agree.
        /// </summary>
        [DispId(1)]
        string Comment { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] set; }
        /// <summary>
        /// Enum-typed properties cross the boundary as their underlying integer, and C# does not
        /// check that a value read back is a named member. Code that switches on Coolant or the
        /// other enum properties therefore needs a default branch.
        /// </summary>
        [DispId(2)]
        EspritConstants.espCoolantType Coolant { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] set; }
        /// <summary>
        /// CustomSetting1 through CustomSetting10 occupy DispIds 3 to 12 as plain doubles; the
        /// interface gives them no meaning or range.
        /// </summary>
        [DispId(3)]
        double CustomSetting1 { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] set; }
        [DispId(4)]
        double CustomSetting2 { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] set; }
        [DispId(5)]
        double CustomSetting3 { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] set; }
        [DispId(6)]
        double CustomSetting4 { [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] set; }
        [DispId(7)]
        double CustomSetting5 { [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] set; }
        [DispId(8)]
        double CustomSetting6 { [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] set; }
        [DispId(9)]
        double CustomSetting7 { [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] set; }
        [DispId(10)]
        double CustomSetting8 { [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] set; }
        [DispId(11)]
        double CustomSetting9 { [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] set; }
        [DispId(12)]
        double CustomSetting10 { [MethodImpl(MethodImplOptions.InternalCall), DispId(12)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(12)] set; }
        /// <summary>
        /// The holder properties span DispIds 13 to 0x1b (27), and each enum-typed one uses its own
        /// EspritConstants enum. A value of one enum type cannot be assigned to another property
        /// without an explicit cast.
        /// </summary>
        [DispId(13)]
        EspritConstants.espHolderBoringBarTypes HolderBoringBarType { [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] set; }
        [DispId(14)]
        EspritConstants.espHolderClampStyles HolderClampStyle { [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] set; }
        [DispId(15)]
        string HolderComment { [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] set; }
        /// <summary>
        /// HolderDimensionA to HolderDimensionF take consecutive DispIds 0x10 to 0x15, that is 16
        /// to 21. The entry written as decimal 20 is 0x14, so the mixed notation hides no skipped
        /// ID.
        /// </summary>
        [DispId(0x10)]
        double HolderDimensionA { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)] set; }
        [DispId(0x11)]
        double HolderDimensionB { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)] set; }
        [DispId(0x12)]
        double HolderDimensionC { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)] set; }
        [DispId(0x13)]
        double HolderDimensionD { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)] set; }
        [DispId(20)]
        double HolderDimensionE { [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] set; }
        [DispId(0x15)]
        double HolderDimensionF { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)] set; }
        [DispId(0x16)]
        EspritConstants.espHolderHand HolderHand { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)] set; }
        /// <summary>
        /// HolderID, like the other string properties, reads back as null when the COM side returns
        /// a null BSTR, so callers should check for null before using the value.
        /// </summary>
        [DispId(0x17)]
        string HolderID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)] set; }
        [DispId(0x18)]
        double HolderLeadAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)] set; }
        [DispId(0x19)]
        double HolderShankDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)] set; }
        [DispId(0x1a)]
        EspritConstants.espHolderStyle HolderStyle { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)] set; }
        [DispId(0x1b)]
        EspritConstants.espHolderType HolderType { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)] set; }
        [DispId(0x1c)]
        string InsertComment { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)] set; }
        /// <summary>
        /// InsertDimensionX (0x1d, 29) and InsertDimensionY (30, 0x1e) are plain doubles with no
        /// unit attached. ToolUnit is a separate property, and nothing here rescales lengths when
        /// it is set.
        /// </summary>
        [DispId(0x1d)]
        double InsertDimensionX { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)] set; }
        [DispId(30)]
        double InsertDimensionY { [MethodImpl(MethodImplOptions.InternalCall), DispId(30)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(30)] set; }
        [DispId(0x1f)]
        EspritConstants.espInsertHand InsertHand { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)] set; }
        [DispId(0x20)]
        string InsertID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)] set; }
        [DispId(0x21)]
        EspritConstants.espInsertShape InsertShape { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)] set; }
        [DispId(0x22)]
        double InsertThickness { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] set; }
        [DispId(0x23)]
        EspritConstants.espInsertType InsertType { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)] set; }
        /// <summary>
        /// LatheToolOrientation is an enum and LatheToolOrientationAngle at 0x25 is a separate
        /// double. The interface does not tie the two together.
        /// </summary>
        [DispId(0x24)]
        EspritConstants.espLatheToolOrientation LatheToolOrientation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)] set; }
        [DispId(0x25)]
        double LatheToolOrientationAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)] set; }
        /// <summary>
        /// LengthCompRegister, StationID, ToolNumber and TurretID are 32-bit ints, and the
        /// interface places no bound on them.
        /// </summary>
        [DispId(0x26)]
        int LengthCompRegister { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)] set; }
        [DispId(0x27)]
        double ReliefAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)] set; }
        /// <summary>
        /// SimulationColor is a raw int, and the interface defines no packing for its bits.
        /// </summary>
        [DispId(40)]
        int SimulationColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(40)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(40)] set; }
        [DispId(0x29)]
        EspritConstants.espSpindleDirection SpindleDirection { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] set; }
        [DispId(0x2a)]
        int StationID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)] set; }
        [DispId(0x2b)]
        double ToolAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)] set; }
        [DispId(0x2c)]
        double ToolDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)] set; }
        [DispId(0x2d)]
        string ToolID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)] set; }
        [DispId(0x2e)]
        string ToolMaterial { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)] set; }
        /// <summary>
        /// ToolNoseCompensation is typed espInsertToolCompensation and ToolStyle is typed
        /// espToolType. When choosing a value to assign, go by the declared enum type rather than
        /// the property name.
        /// </summary>
        [DispId(0x2f)]
        EspritConstants.espInsertToolCompensation ToolNoseCompensation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)] set; }
        [DispId(0x30)]
        double ToolNoseRadius { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)] set; }
        /// <summary>
        /// None of these members is marked PreserveSig, so a failing HRESULT from any getter or
        /// setter surfaces as a managed exception rather than a returned status.
        /// </summary>
        [DispId(0x31)]
        int ToolNumber { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31)] set; }
        /// <summary>
        /// ToolShiftX, ToolShiftY and ToolShiftZ take DispIds 50, 0x33 and 0x34, which are 50, 51
        /// and 52, in axis order.
        /// </summary>
        [DispId(50)]
        double ToolShiftX { [MethodImpl(MethodImplOptions.InternalCall), DispId(50)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(50)] set; }
        [DispId(0x33)]
        double ToolShiftY { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)] set; }
        [DispId(0x34)]
        double ToolShiftZ { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)] set; }
        [DispId(0x35)]
        EspritConstants.espToolType ToolStyle { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)] set; }
        [DispId(0x36)]
        EspritConstants.espUnitType ToolUnit { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)] set; }
        [DispId(0x37)]
        int TurretID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] set; }
        /// <summary>
        /// XTCLocation, YTCLocation and ZTCLocation (0x38 to 0x3a, 56 to 58) match axis by axis
        /// with XTCMovement, YTCMovement and ZTCMovement (0x3b to 0x3d, 59 to 61). All three
        /// movement properties share the espToolChangeMovementType enum.
        /// </summary>
        [DispId(0x38)]
        double XTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)] set; }
        [DispId(0x39)]
        double YTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)] set; }
        [DispId(0x3a)]
        double ZTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3a)] set; }
        [DispId(0x3b)]
        EspritConstants.espToolChangeMovementType XTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)] set; }
        [DispId(60)]
        EspritConstants.espToolChangeMovementType YTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(60)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(60)] set; }
        /// <summary>
        /// ZTCMovement at 0x3d, which is 61, holds the highest DispId, and the IDs run from 1 to 61
        /// with no gaps. A new property needs an unused ID and a place at the end of the interface
        /// so that earlier vtable slots do not move.
        /// </summary>
        [DispId(0x3d)]
        EspritConstants.espToolChangeMovementType ZTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3d)] set; }
    }
}
