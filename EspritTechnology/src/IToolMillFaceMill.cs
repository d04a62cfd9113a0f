/*
 * Gives .NET code a typed view of a face-mill tool object held by a COM server, so its settings
 * can be read and written as ordinary properties. No accessor has a managed body: the runtime
 * forwards each get and set through a runtime-callable wrapper to the native object. String values
 * are converted to BSTRs and the shank geometry to a COM interface pointer. Nothing is cached on
 * the managed side, so each property read is a fresh call across the COM boundary. The interface
 * itself imposes no order of calls.
 */
namespace EspritTechnology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes a cast to the interface a QueryInterface for that IID on the
    /// wrapped object. The TypeLibType flags combine dual, nonextensible and dispatchable, so
    /// members can be called early-bound through the vtable or late-bound through IDispatch by
    /// DispId.
    /// </summary>
    [ComImport, Guid("C9F85ABC-F42A-4D4C-9979-9C54D6F46C7D"), TypeLibType(0x10c0)]
    public interface IToolMillFaceMill
    {
        /// <summary>
        /// Declaration order fixes vtable slots for early-bound calls, with each property taking a
        /// get slot and then a set slot. Inserting, removing or reordering members shifts every
        /// later slot and misroutes calls to the native object. The DispId values serve late-bound
        /// callers and must stay equal to those in the type library. A null string passed to the
        /// setter travels as a null BSTR.
        /// </summary>
        [DispId(1)]
        string Comment { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// On a blittable value such as this int, the [In] attribute matches the default direction:
        /// the value is only copied to the callee.
        /// </summary>
        [DispId(2)]
        int ToolNumber { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [param: In] set; }
        [DispId(3)]
        double ToolDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [param: In] set; }
        [DispId(4)]
        double ToolLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] [param: In] set; }
        /// <summary>
        /// Enum-typed values cross as their underlying integer. C# lets any integer be cast to the
        /// enum, so an undefined value reaches the COM object unchecked by this declaration.
        /// </summary>
        [DispId(5)]
        EspritConstants.espToolType ToolStyle { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] [param: In] set; }
        [DispId(6)]
        int NumberOfInserts { [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] [param: In] set; }
        [DispId(7)]
        int LengthCompRegister { [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] [param: In] set; }
        [DispId(8)]
        double ToolShiftZ { [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] [param: In] set; }
        /// <summary>
        /// A tool-change location is written as three separate properties, one per axis. Setting a
        /// full point takes three COM calls, and a reader can observe the object between them.
        /// </summary>
        [DispId(9)]
        double XTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] [param: In] set; }
        [DispId(10)]
        double YTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] [param: In] set; }
        [DispId(11)]
        double ZTCLocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] [param: In] set; }
        [DispId(12)]
        double InitialClearance { [MethodImpl(MethodImplOptions.InternalCall), DispId(12)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(12)] [param: In] set; }
        [DispId(13)]
        EspritConstants.espSpindleDirection SpindleDirection { [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] [param: In] set; }
        [DispId(14)]
        EspritConstants.espCoolantType Coolant { [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] [param: In] set; }
        [DispId(15)]
        string ToolMaterial { [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(16)]
        string ToolID { [MethodImpl(MethodImplOptions.InternalCall), DispId(16)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(16)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// The shift axes are not adjacent: Z is DispId 8, X is 17 and Y is 26. Code that walks the
        /// axes must name each one and cannot rely on consecutive ids or slots.
        /// </summary>
        [DispId(17)]
        double ToolShiftX { [MethodImpl(MethodImplOptions.InternalCall), DispId(17)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(17)] [param: In] set; }
        [DispId(18)]
        EspritConstants.espUnitType ToolUnit { [MethodImpl(MethodImplOptions.InternalCall), DispId(18)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(18)] [param: In] set; }
        [DispId(19)]
        EspritConstants.espMillToolOrientation Orientation { [MethodImpl(MethodImplOptions.InternalCall), DispId(19)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(19)] [param: In] set; }
        [DispId(20)]
        double HolderDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] [param: In] set; }
        [DispId(21)]
        double ShankDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(21)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(21)] [param: In] set; }
        [DispId(22)]
        double OverallLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(22)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(22)] [param: In] set; }
        [DispId(23)]
        double CuttingLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(23)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(23)] [param: In] set; }
        [DispId(24)]
        int TurretID { [MethodImpl(MethodImplOptions.InternalCall), DispId(24)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(24)] [param: In] set; }
        [DispId(25)]
        int StationID { [MethodImpl(MethodImplOptions.InternalCall), DispId(25)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(25)] [param: In] set; }
        [DispId(26)]
        double ToolShiftY { [MethodImpl(MethodImplOptions.InternalCall), DispId(26)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(26)] [param: In] set; }
        /// <summary>
        /// The three vector components pass to the COM object exactly as given, since the interface
        /// does no normalization or validation of the direction.
        /// </summary>
        [DispId(27)]
        double ToolVectorX { [MethodImpl(MethodImplOptions.InternalCall), DispId(27)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(27)] [param: In] set; }
        [DispId(28)]
        double ToolVectorY { [MethodImpl(MethodImplOptions.InternalCall), DispId(28)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(28)] [param: In] set; }
        [DispId(29)]
        double ToolVectorZ { [MethodImpl(MethodImplOptions.InternalCall), DispId(29)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(29)] [param: In] set; }
        /// <summary>
        /// This is a plain 32-bit integer, and nothing in the declaration defines how a color is
        /// packed into it.
        /// </summary>
        [DispId(30)]
        int SimulationColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(30)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(30)] [param: In] set; }
        /// <summary>
        /// The ten custom settings have consecutive DispIds 31 to 40 but no indexed accessor.
        /// Looping over them needs explicit per-name code or late-bound IDispatch calls using those
        /// ids.
        /// </summary>
        [DispId(31)]
        double CustomSetting1 { [MethodImpl(MethodImplOptions.InternalCall), DispId(31)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(31)] [param: In] set; }
        [DispId(32)]
        double CustomSetting2 { [MethodImpl(MethodImplOptions.InternalCall), DispId(32)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(32)] [param: In] set; }
        [DispId(33)]
        double CustomSetting3 { [MethodImpl(MethodImplOptions.InternalCall), DispId(33)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(33)] [param: In] set; }
        [DispId(34)]
        double CustomSetting4 { [MethodImpl(MethodImplOptions.InternalCall), DispId(34)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(34)] [param: In] set; }
        [DispId(35)]
        double CustomSetting5 { [MethodImpl(MethodImplOptions.InternalCall), DispId(35)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(35)] [param: In] set; }
        [DispId(36)]
        double CustomSetting6 { [MethodImpl(MethodImplOptions.InternalCall), DispId(36)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(36)] [param: In] set; }
        [DispId(37)]
        double CustomSetting7 { [MethodImpl(MethodImplOptions.InternalCall), DispId(37)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(37)] [param: In] set; }
        [DispId(38)]
        double CustomSetting8 { [MethodImpl(MethodImplOptions.InternalCall), DispId(38)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(38)] [param: In] set; }
        [DispId(39)]
        double CustomSetting9 { [MethodImpl(MethodImplOptions.InternalCall), DispId(39)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(39)] [param: In] set; }
        [DispId(40)]
        double CustomSetting10 { [MethodImpl(MethodImplOptions.InternalCall), DispId(40)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(40)] [param: In] set; }
        /// <summary>
        /// The three movement properties mirror the location axes at DispIds 41 to 43 and share one
        /// enum type. Swapping two of them here would bind each name to the other axis's slot and
        /// id.
        /// </summary>
        [DispId(41)]
        EspritConstants.espToolChangeMovementType XTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(41)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(41)] [param: In] set; }
        [DispId(42)]
        EspritConstants.espToolChangeMovementType YTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(42)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(42)] [param: In] set; }
        [DispId(43)]
        EspritConstants.espToolChangeMovementType ZTCMovement { [MethodImpl(MethodImplOptions.InternalCall), DispId(43)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(43)] [param: In] set; }
        /// <summary>
        /// ShankType and the shank dimensions that follow are independent properties, and the
        /// interface does not tie one to the other.
        /// </summary>
        [DispId(44)]
        EspritConstants.espToolMillFaceShankType ShankType { [MethodImpl(MethodImplOptions.InternalCall), DispId(44)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(44)] [param: In] set; }
        [DispId(45)]
        double ShankTopDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(45)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(45)] [param: In] set; }
        [DispId(46)]
        double ShankBottomLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(46)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(46)] [param: In] set; }
        [DispId(47)]
        double ShankAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(47)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(47)] [param: In] set; }
        /// <summary>
        /// InsertType and the insert dimensions after it are set one property at a time. Any
        /// consistency between them is left to the COM object.
        /// </summary>
        [DispId(48)]
        EspritConstants.espToolMillInsertType InsertType { [MethodImpl(MethodImplOptions.InternalCall), DispId(48)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(48)] [param: In] set; }
        [DispId(49)]
        double ICDiameter { [MethodImpl(MethodImplOptions.InternalCall), DispId(49)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(49)] [param: In] set; }
        [DispId(50)]
        double CornerRadius { [MethodImpl(MethodImplOptions.InternalCall), DispId(50)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(50)] [param: In] set; }
        [DispId(51)]
        double InsertWidth { [MethodImpl(MethodImplOptions.InternalCall), DispId(51)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(51)] [param: In] set; }
        [DispId(52)]
        double InsertHeight { [MethodImpl(MethodImplOptions.InternalCall), DispId(52)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(52)] [param: In] set; }
        [DispId(53)]
        double DiamondAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(53)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(53)] [param: In] set; }
        [DispId(54)]
        double BottomClearance { [MethodImpl(MethodImplOptions.InternalCall), DispId(54)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(54)] [param: In] set; }
        [DispId(55)]
        double OrientationAngle { [MethodImpl(MethodImplOptions.InternalCall), DispId(55)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(55)] [param: In] set; }
        /// <summary>
        /// Interface marshaling passes a COM pointer each way. The getter returns a wrapper around
        /// the native geometry object, and the setter hands the native object a reference while the
        /// caller's wrapper keeps its own. Assigning null sends a null pointer.
        /// </summary>
        [DispId(56)]
        IGeometry ShankGeometry { [MethodImpl(MethodImplOptions.InternalCall), DispId(56)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(56)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        /// <summary>
        /// TypeLibFunc 0x40 is the hidden flag and sits only on the getter. Browsers and
        /// IntelliSense may omit the read side, but it stays callable at its vtable slot and
        /// DispId, and the setter is not hidden.
        /// </summary>
        [DispId(57)]
        double ToolRadius { [MethodImpl(MethodImplOptions.InternalCall), DispId(57), TypeLibFunc(0x40)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(57)] [param: In] set; }
        /// <summary>
        /// This uses the same hidden-getter arrangement as ToolRadius: the read side is hidden from
        /// browsing tools, while both accessors keep their slots and DispId 58.
        /// </summary>
        [DispId(58)]
        double ToolThickness { [MethodImpl(MethodImplOptions.InternalCall), DispId(58), TypeLibFunc(0x40)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(58)] [param: In] set; }
    }
}
