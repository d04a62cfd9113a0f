/*
 * Declares a COM interface through which managed code reads and writes 52 read-write properties of
 * one tool object that lives in a COM server: strings, 32-bit integers, doubles, enumeration
 * values and one geometry interface. No managed code runs behind any member; the runtime forwards
 * each get or set to the COM object, either through the interface's vtable or, for late-bound
 * callers, through IDispatch using the member's DispId. Every property has both accessors and the
 * DispIds run 1 to 52 in declaration order, so member order and ids together define the binary
 * contract with the server.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritTechnology
{
/// <summary>
/// ComImport means the runtime supplies the implementation as a wrapper over a COM object, and the
/// Guid below is the IID it asks for when code casts such an object to this type; an object that
/// does not answer that IID makes the cast throw InvalidCastException. With no InterfaceType
/// attribute the interface is treated as dual, so its vtable begins after IUnknown's three and
/// IDispatch's four methods, putting the first accessor at slot 7.
/// </summary>
[ComImport]
[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
[Guid("35EE9BD7-32CC-49F8-92A9-6ABBD7697A8E")]
public interface IToolMillCenterDrill
{
  /// <summary>
  /// Each accessor repeats its property's DispId, and late-bound callers find a member only by that
  /// id, so ids must stay unique and must match between property and accessors. The string crosses
  /// as a BSTR: on set the marshaler copies the managed string into a new BSTR, on get it copies
  /// the returned BSTR into a managed string and frees it; a null string maps to a null BSTR either
  /// way. Comment's two accessors occupy vtable slots 7 and 8.
  /// </summary>
  [DispId(1)]
  string Comment { [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(1)] [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Enum properties cross as their underlying integer, and the runtime does not check that a value
  /// returned by the server is a defined member, so a get can yield a number with no named
  /// constant. Coolant's accessors sit at slots 9 and 10.
  /// </summary>
  [DispId(2)]
  EspritConstants.espCoolantType Coolant { [DispId(2)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(2)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Doubles pass by value as 8-byte numbers with no conversion; NaN, infinities and negative
  /// values reach the server unchanged because nothing on the managed side limits the range.
  /// </summary>
  [DispId(3)]
  double InitialClearance { [DispId(3)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(3)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Integers cross as plain 32-bit values; a negative or zero value is not rejected here.
  /// </summary>
  [DispId(4)]
  int LengthCompRegister { [DispId(4)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(4)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Same BSTR handling as Comment; a get can return null when the server hands back a null BSTR,
  /// so callers should not assume a non-null string.
  /// </summary>
  [DispId(5)]
  string ToolID { [DispId(5)] [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(5)] [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Another BSTR property; each get allocates a fresh managed string, so repeated reads in a loop
  /// each cost a cross-boundary call and a copy.
  /// </summary>
  [DispId(6)]
  string ToolMaterial { [DispId(6)] [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(6)] [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Worked slot example: as the seventh property, its accessors occupy slots 5 + 2×7 = 19 and 20,
  /// which only holds while every earlier property keeps both accessors and its position.
  /// </summary>
  [DispId(7)]
  int ToolNumber { [DispId(7)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(7)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// X, Y and Z components are three separate properties at DispIds 8 to 10; there is no member
  /// that sets them together, so changing all three takes three calls.
  /// </summary>
  [DispId(8)]
  double ToolShiftX { [DispId(8)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(8)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(9)]
  double ToolShiftY { [DispId(9)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(9)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(10)]
  double ToolShiftZ { [DispId(10)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(10)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// The three location doubles at DispIds 11 to 13 follow the same X, Y, Z order as the shift
  /// triple above.
  /// </summary>
  [DispId(11)]
  double XTCLocation { [DispId(11)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(11)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(12)]
  double YTCLocation { [DispId(12)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(12)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(13)]
  double ZTCLocation { [DispId(13)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(13)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// All three movement properties (DispIds 14 to 16) share one enumeration type and are set
  /// independently of the location doubles above.
  /// </summary>
  [DispId(14)]
  EspritConstants.espToolChangeMovementType XTCMovement { [DispId(14)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(14)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(15)]
  EspritConstants.espToolChangeMovementType YTCMovement { [DispId(15)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(15)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(16)]
  EspritConstants.espToolChangeMovementType ZTCMovement { [DispId(16)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(16)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Nothing on the managed side relates the three vector components to each other; no
  /// normalization or zero-length check happens before the values are sent.
  /// </summary>
  [DispId(17)]
  double ToolVectorX { [DispId(17)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(17)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(18)]
  double ToolVectorY { [DispId(18)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(18)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(19)]
  double ToolVectorZ { [DispId(19)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(19)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// The dimension doubles from here through DispId 27 are independent properties; the interface
  /// enforces no ordering between them, such as one diameter being larger than another.
  /// </summary>
  [DispId(20)]
  double HolderDiameter { [DispId(20)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(20)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(21)]
  double OverallLength { [DispId(21)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(21)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// The shank enum is stored separately from the shank dimensions that follow it; setting it does
  /// not change those doubles on the managed side.
  /// </summary>
  [DispId(22)]
  EspritConstants.espToolMillShankType ShankType { [DispId(22)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(22)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(23)]
  double ShankTopDiameter { [DispId(23)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(23)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(24)]
  double ShankDiameter { [DispId(24)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(24)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(25)]
  double ShankBottomLength { [DispId(25)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(25)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(26)]
  double ShankAngle { [DispId(26)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(26)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(27)]
  double ToolLength { [DispId(27)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(27)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// The ten custom doubles take DispIds 28 to 37, so each name's number is its DispId minus 27;
  /// for example CustomSetting4 is DispId 31.
  /// </summary>
  [DispId(28)]
  double CustomSetting1 { [DispId(28)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(28)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(29)]
  double CustomSetting2 { [DispId(29)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(29)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(30)]
  double CustomSetting3 { [DispId(30)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(30)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(31)]
  double CustomSetting4 { [DispId(31)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(31)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(32)]
  double CustomSetting5 { [DispId(32)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(32)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(33)]
  double CustomSetting6 { [DispId(33)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(33)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(34)]
  double CustomSetting7 { [DispId(34)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(34)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(35)]
  double CustomSetting8 { [DispId(35)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(35)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(36)]
  double CustomSetting9 { [DispId(36)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(36)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(37)]
  double CustomSetting10 { [DispId(37)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(37)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// The angle, flute count and tip values that follow (DispIds 38 to 41) mix doubles and an int;
  /// NumberOfFlutes accepts any 32-bit value, including zero.
  /// </summary>
  [DispId(38)]
  double ChamferAngle { [DispId(38)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(38)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(39)]
  int NumberOfFlutes { [DispId(39)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(39)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(40)]
  double TipDepth { [DispId(40)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(40)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(41)]
  double TipAngle { [DispId(41)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(41)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(42)]
  double ToolDiameter { [DispId(42)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(42)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(43)]
  double CuttingLength { [DispId(43)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(43)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(44)]
  double ToolTip { [DispId(44)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(44)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Like the other enum properties, an undefined value set from managed code is passed through as
  /// its integer.
  /// </summary>
  [DispId(45)]
  EspritConstants.espSpindleDirection SpindleDirection { [DispId(45)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(45)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Turret and station ids are plain ints; no pairing between them is checked here.
  /// </summary>
  [DispId(46)]
  int TurretID { [DispId(46)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(46)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(47)]
  int StationID { [DispId(47)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(47)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(48)]
  EspritConstants.espMillToolOrientation Orientation { [DispId(48)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(48)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Passed as a bare 32-bit integer; no color type or component packing is applied on the managed
  /// side.
  /// </summary>
  [DispId(49)]
  int SimulationColor { [DispId(49)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(49)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// The unit enum is its own property; from this interface nothing converts the doubles when it
  /// changes.
  /// </summary>
  [DispId(50)]
  EspritConstants.espUnitType ToolUnit { [DispId(50)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(50)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  [DispId(51)]
  EspritConstants.espToolType ToolStyle { [DispId(51)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(51)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

  /// <summary>
  /// Marshaled as a COM interface pointer: a get wraps the returned pointer in a runtime callable
  /// wrapper or yields null for a null pointer, and a set passes the object's interface pointer for
  /// IGeometry. As the last member, its accessors sit at slots 109 and 110; any new member must be
  /// appended after it so every earlier slot and DispId stays where the server expects it.
  /// </summary>
  [DispId(52)]
  IGeometry ShankGeometry { [DispId(52)] [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(52)] [param: In, MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
}
}
