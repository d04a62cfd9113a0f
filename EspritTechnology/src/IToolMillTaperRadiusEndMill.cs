/*
 * Declares, for .NET callers, a COM interface through which a taper radius end mill tool record
 * held by the host application is read and written, one property per setting. No accessor runs in
 * managed code. Each get or set is forwarded to the COM object behind the interface, and values
 * cross the boundary as the marshaling attributes direct. The declaration itself imposes no call
 * order and no link between settings; any checking of the values is left to the implementing
 * object.
 */
namespace EspritTechnology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    #pragma warning disable 1591

    /// <summary>
    /// The Guid is the interface identifier the runtime asks the COM object for when a reference is
    /// cast to this type, so changing it makes that cast fail at run time. With ComImport, the
    /// order in which members are declared also fixes the vtable slot each accessor calls through.
    /// Inserting, removing or reordering properties would send early-bound calls to the wrong slot.
    /// </summary>
    [ComImport, TypeLibType((short) 0x10c0), Guid("F6F5A099-211B-4373-9A04-A3AA8B6A117C")]
    public interface IToolMillTaperRadiusEndMill
    {
        /// <summary>
        /// The DispIds run from 1 to 0x34 (52) in declaration order, each used once. Late-bound
        /// callers going through IDispatch reach a property only by this number, so it has to match
        /// the implementing object's type library. Comment travels as a BSTR: a set turns the
        /// managed string into a BSTR, and a get turns the returned BSTR back into a managed
        /// string.
        /// </summary>
        [DispId(1)]
        string Comment { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Enum-typed properties such as Coolant cross as their underlying integer. A value the
        /// object returns that matches no named member is still accepted by the .NET enum, without
        /// error.
        /// </summary>
        [DispId(2)]
        EspritConstants.espCoolantType Coolant { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [param: In] set; }
        /// <summary>
        /// [In] on a setter marks the value as passed to the object only, so nothing is copied back
        /// into the caller's argument after the call.
        /// </summary>
        [DispId(3)]
        double InitialClearance { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [param: In] set; }
        [DispId(4)]
        int LengthCompRegister { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] [param: In] set; }
        /// <summary>
        /// ToolID uses the same BSTR marshaling as Comment, and a null string is passed as a null
        /// BSTR.
        /// </summary>
        [DispId(5)]
        string ToolID { [DispId(5), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(5), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// ToolMaterial is also a BSTR string rather than an enum, so the interface puts no limit
        /// on the text it accepts.
        /// </summary>
        [DispId(6)]
        string ToolMaterial { [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(7)]
        int ToolNumber { [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] [param: In] set; }
        /// <summary>
        /// ToolShiftX, ToolShiftY and ToolShiftZ are three separate properties, so changing all
        /// three takes three separate calls through the interface.
        /// </summary>
        [DispId(8)]
        double ToolShiftX { [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] [param: In] set; }
        [DispId(9)]
        double ToolShiftY { [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] [param: In] set; }
        [DispId(10)]
        double ToolShiftZ { [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] [param: In] set; }
        /// <summary>
        /// Location values for X, Y and Z are declared here. The three movement-type enums follow
        /// under DispIds 14 to 16.
        /// </summary>
        [DispId(11)]
        double XTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] [param: In] set; }
        [DispId(12)]
        double YTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(12)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(12)] [param: In] set; }
        [DispId(13)]
        double ZTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] [param: In] set; }
        [DispId(14)]
        EspritConstants.espToolChangeMovementType XTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] [param: In] set; }
        [DispId(15)]
        EspritConstants.espToolChangeMovementType YTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] [param: In] set; }
        /// <summary>
        /// 0x10 is 16. Hex and decimal notation are mixed throughout without changing any value:
        /// for example, 0x13 is 19 and the next DispId is written as 20.
        /// </summary>
        [DispId(0x10)]
        EspritConstants.espToolChangeMovementType ZTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)] [param: In] set; }
        /// <summary>
        /// ToolVectorX, ToolVectorY and ToolVectorZ are independent doubles. Nothing in this
        /// declaration normalizes them or keeps them consistent with one another.
        /// </summary>
        [DispId(0x11)]
        double ToolVectorX { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)] [param: In] set; }
        [DispId(0x12)]
        double ToolVectorY { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)] [param: In] set; }
        [DispId(0x13)]
        double ToolVectorZ { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)] [param: In] set; }
        /// <summary>
        /// HolderDiameter starts a run of size settings, each a double passed by value in both
        /// directions.
        /// </summary>
        [DispId(20)]
        double HolderDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] [param: In] set; }
        [DispId(0x15)]
        double OverallLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)] [param: In] set; }
        /// <summary>
        /// ShankType is an enum, while the shank dimensions that follow are plain doubles. Any
        /// dependence between the two is not expressed here.
        /// </summary>
        [DispId(0x16)]
        EspritConstants.espToolMillShankType ShankType { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)] [param: In] set; }
        [DispId(0x17)]
        double ShankTopDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)] [param: In] set; }
        [DispId(0x18)]
        double ShankDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)] [param: In] set; }
        [DispId(0x19)]
        double ShankBottomLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)] [param: In] set; }
        [DispId(0x1a)]
        double ShankAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)] [param: In] set; }
        [DispId(0x1b)]
        double ToolLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)] [param: In] set; }
        /// <summary>
        /// CustomSetting1 to CustomSetting10 take ten consecutive DispIds, 0x1c (28) to 0x25 (37).
        /// The interface gives them no meaning beyond one double each.
        /// </summary>
        [DispId(0x1c)]
        double CustomSetting1 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)] [param: In] set; }
        [DispId(0x1d)]
        double CustomSetting2 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)] [param: In] set; }
        [DispId(30)]
        double CustomSetting3 { [MethodImpl(MethodImplOptions.InternalCall), DispId(30)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(30)] [param: In] set; }
        [DispId(0x1f)]
        double CustomSetting4 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)] [param: In] set; }
        [DispId(0x20)]
        double CustomSetting5 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)] [param: In] set; }
        [DispId(0x21)]
        double CustomSetting6 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)] [param: In] set; }
        [DispId(0x22)]
        double CustomSetting7 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] [param: In] set; }
        [DispId(0x23)]
        double CustomSetting8 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)] [param: In] set; }
        [DispId(0x24)]
        double CustomSetting9 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)] [param: In] set; }
        [DispId(0x25)]
        double CustomSetting10 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)] [param: In] set; }
        /// <summary>
        /// CuttingLength and FluteLength (0x34) are separate properties with their own DispIds, and
        /// this declaration does not tie one to the other.
        /// </summary>
        [DispId(0x26)]
        double CuttingLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)] [param: In] set; }
        /// <summary>
        /// NumberOfFlutes is a plain int, so the type accepts zero or negative counts. Any range
        /// check belongs to the implementing object.
        /// </summary>
        [DispId(0x27)]
        int NumberOfFlutes { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)] [param: In] set; }
        /// <summary>
        /// TaperAngle, TipDiameter, ToolDiameter and ToolRadius are independent doubles. This
        /// interface enforces no geometric consistency between them.
        /// </summary>
        [DispId(40)]
        double TaperAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(40)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(40)] [param: In] set; }
        [DispId(0x29)]
        double TipDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] [param: In] set; }
        [DispId(0x2a)]
        double ToolDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)] [param: In] set; }
        [DispId(0x2b)]
        double ToolRadius { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)] [param: In] set; }
        /// <summary>
        /// SpindleDirection, Orientation, ToolUnit and ToolStyle are enums and follow the same
        /// integer marshaling as Coolant.
        /// </summary>
        [DispId(0x2c)]
        EspritConstants.espSpindleDirection SpindleDirection { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)] [param: In] set; }
        /// <summary>
        /// TurretID and StationID are plain ints with no range given in this declaration.
        /// </summary>
        [DispId(0x2d)]
        int TurretID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)] [param: In] set; }
        [DispId(0x2e)]
        int StationID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)] [param: In] set; }
        [DispId(0x2f)]
        EspritConstants.espMillToolOrientation Orientation { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)] [param: In] set; }
        /// <summary>
        /// SimulationColor is a plain int, and its encoding is not defined here.
        /// </summary>
        [DispId(0x30)]
        int SimulationColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)] [param: In] set; }
        [DispId(0x31)]
        EspritConstants.espUnitType ToolUnit { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31)] [param: In] set; }
        [DispId(50)]
        EspritConstants.espToolType ToolStyle { [MethodImpl(MethodImplOptions.InternalCall), DispId(50)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(50)] [param: In] set; }
        /// <summary>
        /// ShankGeometry crosses as a COM interface pointer to an object implementing IGeometry,
        /// rather than as a value. Passing null sends a null pointer.
        /// </summary>
        [DispId(0x33)]
        IGeometry ShankGeometry { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)] [return: MarshalAs(UnmanagedType.Interface)] get; [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        /// <summary>
        /// FluteLength holds the last DispId, 0x34 (52). New members declared after it leave the
        /// vtable slots and DispIds of all existing members unchanged.
        /// </summary>
        [DispId(0x34)]
        double FluteLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)] [param: In] set; }
    }
}
#pragma warning restore 1591
