/*
 * Declares a COM interface through which managed code reads and writes the settings of one tool
 * object that lives in an unmanaged component, with no managed implementation of its own. Every
 * member is a read-write property, and each get or set call goes across to that object rather than
 * to a managed field. The interface Guid, the declaration order and the dispatch ids must all
 * match what the component exposes, or calls reach the wrong member or fail. No calls depend on
 * each other, so properties can be read or written in any order.
 */
namespace EspritTechnology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport tells the runtime that the implementation comes from a COM object rather than
    /// managed code. The Guid is the interface identifier the runtime uses when it queries that
    /// object for this interface, so changing it makes the cast or query fail. No InterfaceType
    /// attribute is given, so the runtime defaults to a dual interface and calls members through
    /// vtable slots laid out in declaration order. Each property takes a getter slot followed by a
    /// setter slot, so members must not be reordered, inserted or removed.
    /// </summary>
    [ComImport, TypeLibType(4288), Guid("EFF4D127-0BEF-4DA2-BBCD-2BCE94422069")]
    public interface IToolLatheMiniBoring
    {
        /// <summary>
        /// The DispId appears on the property and again on both accessors, and it is the number
        /// that late-bound callers pass through IDispatch. The getter and setter share one id
        /// because COM tells a property get from a put by the invocation kind, not by the id.
        /// Strings such as this one marshal as BSTR in both directions. The In attribute on the
        /// setter parameter passes the value to the COM object without copying anything back.
        /// </summary>
        [DispId(1)]
        string Comment { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Enum-typed properties like this one cross the boundary as the enum's underlying integer
        /// value, not as the member name. A value cast from an integer that the enum does not name
        /// is still passed through by this declaration unchanged.
        /// </summary>
        [DispId(2)]
        EspritConstants.espCoolantType Coolant { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [param: In] set; }

        /// <summary>
        /// The ten CustomSetting properties use consecutive ids 3 through 12 and are plain doubles.
        /// This declaration states no unit or range for them and adds no checks of its own.
        /// </summary>
        [DispId(3)]
        double CustomSetting1 { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [param: In] set; }

        [DispId(4)]
        double CustomSetting2 { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] [param: In] set; }

        [DispId(5)]
        double CustomSetting3 { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] [param: In] set; }

        [DispId(6)]
        double CustomSetting4 { [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] [param: In] set; }

        [DispId(7)]
        double CustomSetting5 { [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] [param: In] set; }

        [DispId(8)]
        double CustomSetting6 { [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] [param: In] set; }

        [DispId(9)]
        double CustomSetting7 { [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] [param: In] set; }

        [DispId(10)]
        double CustomSetting8 { [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] [param: In] set; }

        [DispId(11)]
        double CustomSetting9 { [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] [param: In] set; }

        [DispId(12)]
        double CustomSetting10 { [MethodImpl(MethodImplOptions.InternalCall), DispId(12)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(12)] [param: In] set; }

        /// <summary>
        /// Integer properties marshal as 32-bit signed values and are passed as they are. Any
        /// narrowing from a wider type in calling code has to happen before the call.
        /// </summary>
        [DispId(13)]
        int EdgeShiftRegister { [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] [param: In] set; }

        [DispId(14)]
        string HolderComment { [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// HolderDimensionA through HolderDimensionF take ids 15 to 20 in letter order, and their
        /// vtable slots follow the same order. A further dimension would need its own new id and a
        /// slot at the end of the interface rather than a place here, because inserting it would
        /// move every later slot.
        /// </summary>
        [DispId(15)]
        double HolderDimensionA { [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] [param: In] set; }

        [DispId(16)]
        double HolderDimensionB { [MethodImpl(MethodImplOptions.InternalCall), DispId(16)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(16)] [param: In] set; }

        [DispId(17)]
        double HolderDimensionC { [MethodImpl(MethodImplOptions.InternalCall), DispId(17)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(17)] [param: In] set; }

        [DispId(18)]
        double HolderDimensionD { [MethodImpl(MethodImplOptions.InternalCall), DispId(18)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(18)] [param: In] set; }

        [DispId(19)]
        double HolderDimensionE { [MethodImpl(MethodImplOptions.InternalCall), DispId(19)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(19)] [param: In] set; }

        [DispId(20)]
        double HolderDimensionF { [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] [param: In] set; }

        [DispId(21)]
        EspritConstants.espHolderHand HolderHand { [MethodImpl(MethodImplOptions.InternalCall), DispId(21)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(21)] [param: In] set; }

        [DispId(22)]
        string HolderID { [MethodImpl(MethodImplOptions.InternalCall), DispId(22)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(22)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(23)]
        double HolderLeadAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(23)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(23)] [param: In] set; }

        [DispId(24)]
        double HolderShankDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(24)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(24)] [param: In] set; }

        [DispId(25)]
        EspritConstants.espHolderStyle HolderStyle { [MethodImpl(MethodImplOptions.InternalCall), DispId(25)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(25)] [param: In] set; }

        [DispId(26)]
        EspritConstants.espHolderType HolderType { [MethodImpl(MethodImplOptions.InternalCall), DispId(26)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(26)] [param: In] set; }

        [DispId(27)]
        string InsertComment { [MethodImpl(MethodImplOptions.InternalCall), DispId(27)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(27)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(28)]
        string InsertID { [MethodImpl(MethodImplOptions.InternalCall), DispId(28)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(28)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(29)]
        EspritConstants.espInsertShape InsertShape { [MethodImpl(MethodImplOptions.InternalCall), DispId(29)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(29)] [param: In] set; }

        [DispId(30)]
        EspritConstants.espInsertType InsertType { [MethodImpl(MethodImplOptions.InternalCall), DispId(30)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(30)] [param: In] set; }

        /// <summary>
        /// From here the ids are written in hexadecimal, but the sequence does not break: 0x1F is
        /// 31 and follows 30 on the property above. The notation only changes how the literal is
        /// written, and the runtime receives the same integer either way.
        /// </summary>
        [DispId(0x1F)]
        EspritConstants.espLatheToolOrientation LatheToolOrientation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1F)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1F)] [param: In] set; }

        [DispId(0x20)]
        double LatheToolOrientationAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)] [param: In] set; }

        [DispId(0x21)]
        int LengthCompRegister { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)] [param: In] set; }

        /// <summary>
        /// The four MiniBoring doubles take ids 0x22 to 0x25, which is 34 to 37. Like the other
        /// doubles, they travel as 8-byte floating-point values with no conversion.
        /// </summary>
        [DispId(0x22)]
        double MiniBoringH { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] [param: In] set; }

        [DispId(0x23)]
        double MiniBoringL0 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)] [param: In] set; }

        [DispId(0x24)]
        double MiniBoringL1 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)] [param: In] set; }

        [DispId(0x25)]
        double MiniBoringL2 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)] [param: In] set; }

        /// <summary>
        /// The ids switch back to decimal here: 38 follows 0x25, which is 37, so no id is skipped
        /// or used twice across the change of notation. Across the whole interface the ids run from
        /// 1 to 0x3B, which is 59, with exactly one id per property.
        /// </summary>
        [DispId(38)]
        double ReliefAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(38)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(38)] [param: In] set; }

        [DispId(39)]
        int SimulationColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(39)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(39)] [param: In] set; }

        [DispId(40)]
        EspritConstants.espSpindleDirection SpindleDirection { [MethodImpl(MethodImplOptions.InternalCall), DispId(40)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(40)] [param: In] set; }

        /// <summary>
        /// 0x29 is 41, so StationID continues straight on from SpindleDirection at 40. Like
        /// ToolNumber and TurretID further down, it is a plain 32-bit int.
        /// </summary>
        [DispId(0x29)]
        int StationID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] [param: In] set; }

        [DispId(0x2a)]
        double ToolAngle0 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)] [param: In] set; }

        /// <summary>
        /// ToolID and ToolMaterial are the last two string properties. As with the others, a null
        /// string set from managed code is passed as a null BSTR.
        /// </summary>
        [DispId(0x2b)]
        string ToolID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x2c)]
        string ToolMaterial { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x2d)]
        EspritConstants.espInsertToolCompensation ToolNoseCompensation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)] [param: In] set; }

        [DispId(0x2e)]
        double ToolNoseRadius { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)] [param: In] set; }

        [DispId(0x2f)]
        int ToolNumber { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)] [param: In] set; }

        [DispId(0x30)]
        double ToolShiftX { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)] [param: In] set; }

        [DispId(0x31)]
        double ToolShiftY { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31)] [param: In] set; }

        /// <summary>
        /// Decimal 50 equals 0x32, so ToolShiftZ sits between ToolShiftY at 0x31 and ToolStyle at
        /// 0x33. The three shift values keep X, Y, Z order in both their ids and their slots.
        /// </summary>
        [DispId(50)]
        double ToolShiftZ { [MethodImpl(MethodImplOptions.InternalCall), DispId(50)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(50)] [param: In] set; }

        /// <summary>
        /// The property name and its enum type differ here, but the binding goes by slot position
        /// and DispId. Neither name is sent to the COM object, so renaming either one leaves calls
        /// working.
        /// </summary>
        [DispId(0x33)]
        EspritConstants.espToolType ToolStyle { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)] [param: In] set; }

        [DispId(0x34)]
        EspritConstants.espUnitType ToolUnit { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)] [param: In] set; }

        [DispId(0x35)]
        int TurretID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)] [param: In] set; }

        /// <summary>
        /// The X, Y and Z location doubles at 0x36 to 0x38, which is 54 to 56, are followed by
        /// three movement properties. Those three share one enum type and keep the same X, Y, Z
        /// order.
        /// </summary>
        [DispId(0x36)]
        double XTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)] [param: In] set; }

        [DispId(0x37)]
        double YTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] [param: In] set; }

        [DispId(0x38)]
        double ZTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)] [param: In] set; }

        [DispId(0x39)]
        EspritConstants.espToolChangeMovementType XTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)] [param: In] set; }

        [DispId(0x3a)]
        EspritConstants.espToolChangeMovementType YTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3a)] [param: In] set; }

        /// <summary>
        /// ZTCMovement, with id 0x3B or 59, is the last member and so the last getter and setter
        /// slot pair. Any member added to this interface has to go after it, so that every earlier
        /// slot stays where the COM object expects it.
        /// </summary>
        [DispId(0x3b)]
        EspritConstants.espToolChangeMovementType ZTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)] [param: In] set; }
    }
}
