/*
 * Lets .NET code read and write the settings of an unmanaged COM object through 53 properties,
 * covering chamfer shape and angle, flute count, shank and tip dimensions, tool-change movement
 * and ten numbered custom settings. No managed code runs behind any member. The runtime's callable
 * wrapper forwards each get and set to the native object, using its vtable slot for early-bound
 * calls or its dispatch ID for late-bound callers. Strings cross as BSTRs, enumerations from
 * EspritConstants as their integer values, and ShankGeometry as a COM interface pointer. Nothing
 * in this declaration ties one property to another or fixes the order in which they must be
 * called.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EspritConstants;

namespace EspritTechnology
{
    /// <summary>
    /// ComImport means the runtime supplies the implementation, so instances only come from casting
    /// a COM object to this interface. The Guid is the interface identifier requested through
    /// QueryInterface during that cast, and changing it makes the cast fail. Without an
    /// InterfaceType attribute the interface is treated as dual, so declaration order fixes the
    /// vtable slots. Reordering or inserting members would send early-bound calls to the wrong
    /// native method.
    /// </summary>
    [ComImport]
    [TypeLibType((short) 4288)]
    [Guid("7F7CCE58-AD36-479A-B53C-80A6C418A70C")]
    public interface IToolMillChamferMill
    {
        /// <summary>
        /// Every accessor pair shares one DispId, so a late-bound caller reaches both getter and
        /// setter through the same number. The order of attributes inside an accessor has no
        /// effect. MarshalAs BStr makes the text travel as a COM BSTR in both directions.
        /// </summary>
        [DispId(1)]
        string Comment  { [MethodImpl(MethodImplOptions.InternalCall)]
                          [DispId(1)]
                          [return: MarshalAs(UnmanagedType.BStr)]
                          get; [MethodImpl(MethodImplOptions.InternalCall)]
                                [DispId(1)]
                                [param: In, MarshalAs(UnmanagedType.BStr)]
                                set; }

        /// <summary>
        /// An enum property is marshaled as its underlying integer. The marshaler does not check
        /// that a value cast from an arbitrary integer matches a defined espCoolantType member, so
        /// any such check happens on the native side, if at all.
        /// </summary>
        [DispId(2)]
        espCoolantType Coolant  { [DispId(2)]
                                  [MethodImpl(MethodImplOptions.InternalCall)]
                                  get; [DispId(2)]
                                        [MethodImpl(MethodImplOptions.InternalCall)]
                                        [param: In]
                                        set; }

        /// <summary>
        /// Double properties pass by value as 64-bit floating point with no conversion. The [param:
        /// In] on the setter means the value only travels into the native object and nothing is
        /// copied back.
        /// </summary>
        [DispId(3)]
        double InitialClearance  { [DispId(3)]
                                   [MethodImpl(MethodImplOptions.InternalCall)]
                                   get; [MethodImpl(MethodImplOptions.InternalCall)]
                                         [DispId(3)]
                                         [param: In]
                                         set; }

        /// <summary>
        /// A 32-bit signed integer. This declaration sets no range, so limits such as non-negative
        /// register numbers are enforced natively if at all.
        /// </summary>
        [DispId(4)]
        int LengthCompRegister  { [MethodImpl(MethodImplOptions.InternalCall)]
                                  [DispId(4)]
                                  get; [MethodImpl(MethodImplOptions.InternalCall)]
                                        [DispId(4)]
                                        [param: In]
                                        set; }

        /// <summary>
        /// Another BSTR-marshaled string with its own DispId, independent of Comment and
        /// ToolMaterial. Setting one string leaves the others untouched as far as the interface
        /// shows.
        /// </summary>
        [DispId(5)]
        string ToolID  { [DispId(5)]
                         [MethodImpl(MethodImplOptions.InternalCall)]
                         [return: MarshalAs(UnmanagedType.BStr)]
                         get; [MethodImpl(MethodImplOptions.InternalCall)]
                               [DispId(5)]
                               [param: In, MarshalAs(UnmanagedType.BStr)]
                               set; }

        /// <summary>
        /// Same BSTR marshaling as ToolID. The setter's attribute order differs from the other
        /// string setters, but that changes nothing about the call.
        /// </summary>
        [DispId(6)]
        string ToolMaterial  { [DispId(6)]
                               [return: MarshalAs(UnmanagedType.BStr)]
                               [MethodImpl(MethodImplOptions.InternalCall)]
                               get; [MethodImpl(MethodImplOptions.InternalCall)]
                                     [param: In, MarshalAs(UnmanagedType.BStr)]
                                     [DispId(6)]
                                     set; }

        /// <summary>
        /// Separate from ToolID: this is an int, not a string. Code that moves a tool identity
        /// between the two properties must convert explicitly.
        /// </summary>
        [DispId(7)]
        int ToolNumber  { [MethodImpl(MethodImplOptions.InternalCall)]
                          [DispId(7)]
                          get; [MethodImpl(MethodImplOptions.InternalCall)]
                                [DispId(7)]
                                [param: In]
                                set; }

        /// <summary>
        /// ToolShiftX, ToolShiftY and ToolShiftZ are three independent calls. Assigning a full
        /// shift, for example (1.0, 0.0, -2.5), takes three setter calls and is not applied as one
        /// atomic update.
        /// </summary>
        [DispId(8)]
        double ToolShiftX  { [MethodImpl(MethodImplOptions.InternalCall)]
                             [DispId(8)]
                             get; [MethodImpl(MethodImplOptions.InternalCall)]
                                   [DispId(8)]
                                   [param: In]
                                   set; }

        /// <summary>
        /// The Y member of the shift triple, DispId 9, lying between the X and Z members in both
        /// vtable order and dispatch numbering.
        /// </summary>
        [DispId(9)]
        double ToolShiftY  { [MethodImpl(MethodImplOptions.InternalCall)]
                             [DispId(9)]
                             get; [MethodImpl(MethodImplOptions.InternalCall)]
                                   [param: In]
                                   [DispId(9)]
                                   set; }

        /// <summary>
        /// The Z member of the shift triple. Its DispId 10 is the last of the three consecutive IDs
        /// 8 to 10.
        /// </summary>
        [DispId(10)]
        double ToolShiftZ  { [DispId(10)]
                             [MethodImpl(MethodImplOptions.InternalCall)]
                             get; [MethodImpl(MethodImplOptions.InternalCall)]
                                   [DispId(10)]
                                   [param: In]
                                   set; }

        /// <summary>
        /// XTCLocation, YTCLocation and ZTCLocation form one triple with DispIds 11 to 13. Each is
        /// paired by axis letter with a movement property further down.
        /// </summary>
        [DispId(11)]
        double XTCLocation  { [MethodImpl(MethodImplOptions.InternalCall)]
                              [DispId(11)]
                              get; [MethodImpl(MethodImplOptions.InternalCall)]
                                    [DispId(11)]
                                    [param: In]
                                    set; }

        /// <summary>
        /// The Y member of the location triple. It follows the same by-value double marshaling as
        /// the X member.
        /// </summary>
        [DispId(12)]
        double YTCLocation  { [MethodImpl(MethodImplOptions.InternalCall)]
                              [DispId(12)]
                              get; [MethodImpl(MethodImplOptions.InternalCall)]
                                    [param: In]
                                    [DispId(12)]
                                    set; }

        /// <summary>
        /// The Z member of the location triple, and the last double before the three enum movement
        /// properties.
        /// </summary>
        [DispId(13)]
        double ZTCLocation  { [DispId(13)]
                              [MethodImpl(MethodImplOptions.InternalCall)]
                              get; [MethodImpl(MethodImplOptions.InternalCall)]
                                    [param: In]
                                    [DispId(13)]
                                    set; }

        /// <summary>
        /// XTCMovement, YTCMovement and ZTCMovement share the enum type espToolChangeMovementType,
        /// one per axis. Each matches the location property with the same axis letter.
        /// </summary>
        [DispId(14)]
        espToolChangeMovementType XTCMovement  { [MethodImpl(MethodImplOptions.InternalCall)]
                                                 [DispId(14)]
                                                 get; [MethodImpl(MethodImplOptions.InternalCall)]
                                                       [param: In]
                                                       [DispId(14)]
                                                       set; }

        /// <summary>
        /// Same enum as XTCMovement. Setting it has no effect on YTCLocation as far as this
        /// interface shows.
        /// </summary>
        [DispId(15)]
        espToolChangeMovementType YTCMovement  { [DispId(15)]
                                                 [MethodImpl(MethodImplOptions.InternalCall)]
                                                 get; [param: In]
                                                       [DispId(15)]
                                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                                       set; }

        /// <summary>
        /// Last of the per-axis movement properties, DispId 16, followed directly by the tool
        /// vector components.
        /// </summary>
        [DispId(16)]
        espToolChangeMovementType ZTCMovement  { [DispId(16)]
                                                 [MethodImpl(MethodImplOptions.InternalCall)]
                                                 get; [param: In]
                                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                                       [DispId(16)]
                                                       set; }

        /// <summary>
        /// ToolVectorX, ToolVectorY and ToolVectorZ are set one component at a time. The interface
        /// does no normalisation or length check, so a vector such as (0, 0, 1) arrives exactly as
        /// the three numbers given.
        /// </summary>
        [DispId(17)]
        double ToolVectorX  { [MethodImpl(MethodImplOptions.InternalCall)]
                              [DispId(17)]
                              get; [param: In]
                                    [DispId(17)]
                                    [MethodImpl(MethodImplOptions.InternalCall)]
                                    set; }

        /// <summary>
        /// The Y component of the tool vector, with DispId 18.
        /// </summary>
        [DispId(18)]
        double ToolVectorY  { [MethodImpl(MethodImplOptions.InternalCall)]
                              [DispId(18)]
                              get; [DispId(18)]
                                    [param: In]
                                    [MethodImpl(MethodImplOptions.InternalCall)]
                                    set; }

        /// <summary>
        /// The Z component of the tool vector. No single call sets or reads the three components
        /// together.
        /// </summary>
        [DispId(19)]
        double ToolVectorZ  { [DispId(19)]
                              [MethodImpl(MethodImplOptions.InternalCall)]
                              get; [MethodImpl(MethodImplOptions.InternalCall)]
                                    [DispId(19)]
                                    [param: In]
                                    set; }

        /// <summary>
        /// The start of the holder and length dimensions, with DispIds 20 and 21.
        /// </summary>
        [DispId(20)]
        double HolderDiameter  { [MethodImpl(MethodImplOptions.InternalCall)]
                                 [DispId(20)]
                                 get; [DispId(20)]
                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                       [param: In]
                                       set; }

        /// <summary>
        /// A plain double with no stated relation to ToolLength, CuttingLength or FluteLength in
        /// this declaration.
        /// </summary>
        [DispId(21)]
        double OverallLength  { [DispId(21)]
                                [MethodImpl(MethodImplOptions.InternalCall)]
                                get; [param: In]
                                      [MethodImpl(MethodImplOptions.InternalCall)]
                                      [DispId(21)]
                                      set; }

        /// <summary>
        /// Chooses the shank kind through espToolMillShankType. The shank dimension properties that
        /// follow are still separate calls.
        /// </summary>
        [DispId(22)]
        espToolMillShankType ShankType  { [DispId(22)]
                                          [MethodImpl(MethodImplOptions.InternalCall)]
                                          get; [DispId(22)]
                                                [param: In]
                                                [MethodImpl(MethodImplOptions.InternalCall)]
                                                set; }

        /// <summary>
        /// ShankTopDiameter, ShankDiameter, ShankBottomLength and ShankAngle are independent
        /// doubles. The interface does not check them against each other or against ShankType.
        /// </summary>
        [DispId(23)]
        double ShankTopDiameter  { [DispId(23)]
                                   [MethodImpl(MethodImplOptions.InternalCall)]
                                   get; [MethodImpl(MethodImplOptions.InternalCall)]
                                         [DispId(23)]
                                         [param: In]
                                         set; }

        /// <summary>
        /// The shank diameter, with DispId 24, between the top diameter and the bottom length.
        /// </summary>
        [DispId(24)]
        double ShankDiameter  { [MethodImpl(MethodImplOptions.InternalCall)]
                                [DispId(24)]
                                get; [MethodImpl(MethodImplOptions.InternalCall)]
                                      [param: In]
                                      [DispId(24)]
                                      set; }

        /// <summary>
        /// A double with DispId 25, marshaled by value like the other shank dimensions.
        /// </summary>
        [DispId(25)]
        double ShankBottomLength  { [MethodImpl(MethodImplOptions.InternalCall)]
                                    [DispId(25)]
                                    get; [DispId(25)]
                                          [param: In]
                                          [MethodImpl(MethodImplOptions.InternalCall)]
                                          set; }

        /// <summary>
        /// An angle stored as a plain double. The unit is not stated here and the marshaler applies
        /// no conversion.
        /// </summary>
        [DispId(26)]
        double ShankAngle  { [MethodImpl(MethodImplOptions.InternalCall)]
                             [DispId(26)]
                             get; [DispId(26)]
                                   [MethodImpl(MethodImplOptions.InternalCall)]
                                   [param: In]
                                   set; }

        /// <summary>
        /// A double with DispId 27. It is the last member before the block of custom settings.
        /// </summary>
        [DispId(27)]
        double ToolLength  { [DispId(27)]
                             [MethodImpl(MethodImplOptions.InternalCall)]
                             get; [DispId(27)]
                                   [param: In]
                                   [MethodImpl(MethodImplOptions.InternalCall)]
                                   set; }

        /// <summary>
        /// CustomSetting1 to CustomSetting10 hold ten double slots at consecutive DispIds 28 to 37,
        /// so CustomSettingN maps to DispId 27 + N, for example 3 to 30. Their meaning is not
        /// defined in this interface.
        /// </summary>
        [DispId(28)]
        double CustomSetting1  { [DispId(28)]
                                 [MethodImpl(MethodImplOptions.InternalCall)]
                                 get; [MethodImpl(MethodImplOptions.InternalCall)]
                                       [param: In]
                                       [DispId(28)]
                                       set; }

        /// <summary>
        /// The second custom slot, DispId 29.
        /// </summary>
        [DispId(29)]
        double CustomSetting2  { [MethodImpl(MethodImplOptions.InternalCall)]
                                 [DispId(29)]
                                 get; [DispId(29)]
                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                       [param: In]
                                       set; }

        /// <summary>
        /// The third custom slot, DispId 30, matching the 27 + N rule.
        /// </summary>
        [DispId(30)]
        double CustomSetting3  { [DispId(30)]
                                 [MethodImpl(MethodImplOptions.InternalCall)]
                                 get; [param: In]
                                       [DispId(30)]
                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                       set; }

        /// <summary>
        /// The fourth custom slot, DispId 31.
        /// </summary>
        [DispId(31)]
        double CustomSetting4  { [DispId(31)]
                                 [MethodImpl(MethodImplOptions.InternalCall)]
                                 get; [DispId(31)]
                                       [param: In]
                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                       set; }

        /// <summary>
        /// The fifth custom slot, DispId 32.
        /// </summary>
        [DispId(32)]
        double CustomSetting5  { [DispId(32)]
                                 [MethodImpl(MethodImplOptions.InternalCall)]
                                 get; [DispId(32)]
                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                       [param: In]
                                       set; }

        /// <summary>
        /// The sixth custom slot, DispId 33.
        /// </summary>
        [DispId(33)]
        double CustomSetting6  { [MethodImpl(MethodImplOptions.InternalCall)]
                                 [DispId(33)]
                                 get; [DispId(33)]
                                       [param: In]
                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                       set; }

        /// <summary>
        /// The seventh custom slot, DispId 34.
        /// </summary>
        [DispId(34)]
        double CustomSetting7  { [MethodImpl(MethodImplOptions.InternalCall)]
                                 [DispId(34)]
                                 get; [DispId(34)]
                                       [param: In]
                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                       set; }

        /// <summary>
        /// The eighth custom slot, DispId 35.
        /// </summary>
        [DispId(35)]
        double CustomSetting8  { [DispId(35)]
                                 [MethodImpl(MethodImplOptions.InternalCall)]
                                 get; [DispId(35)]
                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                       [param: In]
                                       set; }

        /// <summary>
        /// The ninth custom slot, DispId 36.
        /// </summary>
        [DispId(36)]
        double CustomSetting9  { [MethodImpl(MethodImplOptions.InternalCall)]
                                 [DispId(36)]
                                 get; [DispId(36)]
                                       [param: In]
                                       [MethodImpl(MethodImplOptions.InternalCall)]
                                       set; }

        /// <summary>
        /// The last custom slot, DispId 37. Chamfer-specific members start right after it, so
        /// adding an eleventh slot here would shift every later vtable slot.
        /// </summary>
        [DispId(37)]
        double CustomSetting10  { [DispId(37)]
                                  [MethodImpl(MethodImplOptions.InternalCall)]
                                  get; [param: In]
                                        [DispId(37)]
                                        [MethodImpl(MethodImplOptions.InternalCall)]
                                        set; }

        /// <summary>
        /// Chamfer geometry begins here, with the shape chosen from espToolMillChamferShape.
        /// ChamferAngle, ControlDiameter, TipDiameter and TipLength are separate doubles that the
        /// interface does not tie to the chosen shape.
        /// </summary>
        [DispId(38)]
        espToolMillChamferShape ChamferShape  { [MethodImpl(MethodImplOptions.InternalCall)]
                                                [DispId(38)]
                                                get; [param: In]
                                                      [DispId(38)]
                                                      [MethodImpl(MethodImplOptions.InternalCall)]
                                                      set; }

        /// <summary>
        /// A double angle passed unchanged to the native object.
        /// </summary>
        [DispId(39)]
        double ChamferAngle  { [DispId(39)]
                               [MethodImpl(MethodImplOptions.InternalCall)]
                               get; [DispId(39)]
                                     [param: In]
                                     [MethodImpl(MethodImplOptions.InternalCall)]
                                     set; }

        /// <summary>
        /// A double with DispId 40, set independently of TipDiameter.
        /// </summary>
        [DispId(40)]
        double ControlDiameter  { [MethodImpl(MethodImplOptions.InternalCall)]
                                  [DispId(40)]
                                  get; [MethodImpl(MethodImplOptions.InternalCall)]
                                        [param: In]
                                        [DispId(40)]
                                        set; }

        /// <summary>
        /// A double with DispId 41. It is distinct from FluteLength at DispId 53.
        /// </summary>
        [DispId(41)]
        double CuttingLength  { [DispId(41)]
                                [MethodImpl(MethodImplOptions.InternalCall)]
                                get; [MethodImpl(MethodImplOptions.InternalCall)]
                                      [DispId(41)]
                                      [param: In]
                                      set; }

        /// <summary>
        /// A 32-bit integer count. Zero or negative values are not blocked by the interface.
        /// </summary>
        [DispId(42)]
        int NumberOfFlutes  { [MethodImpl(MethodImplOptions.InternalCall)]
                              [DispId(42)]
                              get; [MethodImpl(MethodImplOptions.InternalCall)]
                                    [DispId(42)]
                                    [param: In]
                                    set; }

        /// <summary>
        /// TipDiameter and TipLength are consecutive doubles, DispIds 43 and 44.
        /// </summary>
        [DispId(43)]
        double TipDiameter  { [DispId(43)]
                              [MethodImpl(MethodImplOptions.InternalCall)]
                              get; [MethodImpl(MethodImplOptions.InternalCall)]
                                    [param: In]
                                    [DispId(43)]
                                    set; }

        /// <summary>
        /// The tip length, independent of ToolLength and CuttingLength.
        /// </summary>
        [DispId(44)]
        double TipLength  { [MethodImpl(MethodImplOptions.InternalCall)]
                            [DispId(44)]
                            get; [DispId(44)]
                                  [param: In]
                                  [MethodImpl(MethodImplOptions.InternalCall)]
                                  set; }

        /// <summary>
        /// An enum marshaled as an integer, like Coolant.
        /// </summary>
        [DispId(45)]
        espSpindleDirection SpindleDirection  { [MethodImpl(MethodImplOptions.InternalCall)]
                                                [DispId(45)]
                                                get; [DispId(45)]
                                                      [param: In]
                                                      [MethodImpl(MethodImplOptions.InternalCall)]
                                                      set; }

        /// <summary>
        /// TurretID and StationID are plain integers set one at a time. The interface does nothing
        /// to keep the pair consistent.
        /// </summary>
        [DispId(46)]
        int TurretID  { [MethodImpl(MethodImplOptions.InternalCall)]
                        [DispId(46)]
                        get; [MethodImpl(MethodImplOptions.InternalCall)]
                              [param: In]
                              [DispId(46)]
                              set; }

        /// <summary>
        /// A 32-bit integer with DispId 47.
        /// </summary>
        [DispId(47)]
        int StationID  { [DispId(47)]
                         [MethodImpl(MethodImplOptions.InternalCall)]
                         get; [MethodImpl(MethodImplOptions.InternalCall)]
                               [param: In]
                               [DispId(47)]
                               set; }

        /// <summary>
        /// An enum taken from espMillToolOrientation and marshaled as its integer value.
        /// </summary>
        [DispId(48)]
        espMillToolOrientation Orientation  { [DispId(48)]
                                              [MethodImpl(MethodImplOptions.InternalCall)]
                                              get; [DispId(48)]
                                                    [MethodImpl(MethodImplOptions.InternalCall)]
                                                    [param: In]
                                                    set; }

        /// <summary>
        /// A color held as a plain int. Its packing is not defined by this declaration.
        /// </summary>
        [DispId(49)]
        int SimulationColor  { [DispId(49)]
                               [MethodImpl(MethodImplOptions.InternalCall)]
                               get; [param: In]
                                     [DispId(49)]
                                     [MethodImpl(MethodImplOptions.InternalCall)]
                                     set; }

        /// <summary>
        /// An enum value. The doubles above are not converted by the interface when it changes.
        /// </summary>
        [DispId(50)]
        espUnitType ToolUnit  { [DispId(50)]
                                [MethodImpl(MethodImplOptions.InternalCall)]
                                get; [DispId(50)]
                                      [param: In]
                                      [MethodImpl(MethodImplOptions.InternalCall)]
                                      set; }

        /// <summary>
        /// An espToolType value. This declaration does not tie it to the ChamferShape setting.
        /// </summary>
        [DispId(51)]
        espToolType ToolStyle  { [DispId(51)]
                                 [MethodImpl(MethodImplOptions.InternalCall)]
                                 get; [MethodImpl(MethodImplOptions.InternalCall)]
                                       [DispId(51)]
                                       [param: In]
                                       set; }

        /// <summary>
        /// The only object-valued property. It is marshaled as a COM interface pointer, so the
        /// setter needs an object exposing IGeometry to COM. The getter returns a runtime callable
        /// wrapper around whatever pointer the native object holds.
        /// </summary>
        [DispId(52)]
        IGeometry ShankGeometry  { [DispId(52)]
                                   [MethodImpl(MethodImplOptions.InternalCall)]
                                   [return: MarshalAs(UnmanagedType.Interface)]
                                   get; [DispId(52)]
                                         [param: In, MarshalAs(UnmanagedType.Interface)]
                                         [MethodImpl(MethodImplOptions.InternalCall)]
                                         set; }

        /// <summary>
        /// The getter alone carries a TypeLibFunc flag taken from the type library. The flag leaves
        /// its DispId 53 and its vtable position unchanged. As the last member, this is where new
        /// properties can be appended without shifting earlier slots.
        /// </summary>
        [DispId(53)]
        double FluteLength  { [MethodImpl(MethodImplOptions.InternalCall)]
                              [DispId(53)]
                              [TypeLibFunc((short) 0x0040)]
                              get; [param: In]
                                    [DispId(53)]
                                    [MethodImpl(MethodImplOptions.InternalCall)]
                                    set; }
    }
}
