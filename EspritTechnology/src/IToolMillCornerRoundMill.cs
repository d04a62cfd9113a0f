/*
 * Declares a managed view of a COM interface through which .NET code reads and writes the settings
 * of a milling tool object held on the COM side: identity and numbering, coolant, tool-change
 * positions and movements, shift and vector components, holder and shank dimensions, cutting
 * dimensions, ten numeric custom slots and a shank geometry object. No member keeps state in
 * managed code, and every getter and setter is a call across the COM boundary. The signatures
 * impose no call order and tie no property to another, so any checks between values are left to
 * the COM implementation.
 */
namespace EspritTechnology
{
    using EspritConstants;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The Guid is the interface ID the runtime asks for when a COM object is cast to this type, so
    /// changing it makes such casts fail with InvalidCastException. ComImport marks the interface
    /// as defined in COM rather than implemented in .NET. For early-bound calls the order of the
    /// members below defines the vtable slots, so reordering, inserting or removing a property
    /// shifts every later slot and calls would reach the wrong COM method.
    /// </summary>
    [Guid("D72C03A5-B367-4C4A-82C1-54D80D3BDDAE")]
    [TypeLibType(4288)]
    [ComImport]
    public interface IToolMillCornerRoundMill
    {
        /// <summary>
        /// The getter and setter of each property share one dispatch ID, and late-bound callers
        /// going through IDispatch tell them apart by invocation kind. The IDs here run from 1 to
        /// 51 with none repeated, and each must match the COM type library.
        /// </summary>
        [DispId(1)]
        string Comment
        {
            // The returned BSTR is converted by the marshaler into a .NET string and then freed,
            // so the caller owns only the managed copy.
            [MethodImpl(MethodImplOptions.InternalCall), DispId(1)][return: MarshalAs(UnmanagedType.BStr)]
            get;
            // With In and BStr, the marshaler builds a temporary BSTR from the string for the
            // length of the call, and nothing is copied back to the caller.
            [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Enum values cross the boundary as their underlying integers, and since C# lets an enum
        /// hold any value of that type, an unnamed value still compiles and is sent unchanged.
        /// </summary>
        [DispId(2)]
        espCoolantType Coolant
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// A plain double passed by value, with no range check on the managed side.
        /// </summary>
        [DispId(3)]
        double InitialClearance
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// A 32-bit integer sent as given, so negative numbers or zero reach the COM object
        /// unchanged.
        /// </summary>
        [DispId(4)]
        int LengthCompRegister
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Marshalled as BSTR in both directions, like Comment and ToolMaterial.
        /// </summary>
        [DispId(5)]
        string ToolID
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(5)][return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(6)]
        string ToolMaterial
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(6)][return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Independent of ToolID in these signatures, so setting one leaves the other as the COM
        /// object holds it.
        /// </summary>
        [DispId(7)]
        int ToolNumber
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// The shift is split into three properties, so changing it takes three separate calls, and
        /// a read between them sees some new and some old components.
        /// </summary>
        [DispId(8)]
        double ToolShiftX
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
            [param: In]
            set;
        }
        
        [DispId(9)]
        double ToolShiftY
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
            [param: In]
            set;
        }
        
        [DispId(10)]
        double ToolShiftZ
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Each axis has its own tool-change location here and its own movement setting further
        /// down, so X, Y and Z pair with DispIds 11 and 14, 12 and 15, and 13 and 16.
        /// </summary>
        [DispId(11)]
        double XTCLocation
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
            [param: In]
            set;
        }
        
        [DispId(12)]
        double YTCLocation
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
            [param: In]
            set;
        }
        
        [DispId(13)]
        double ZTCLocation
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Shares one enum type across all three axes, so the same values are valid for X, Y and Z.
        /// </summary>
        [DispId(14)]
        espToolChangeMovementType XTCMovement
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
            [param: In]
            set;
        }
        
        [DispId(15)]
        espToolChangeMovementType YTCMovement
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
            [param: In]
            set;
        }
        
        [DispId(16)]
        espToolChangeMovementType ZTCMovement
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(16)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(16)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// The three vector components are set one at a time and passed as given, so any scaling or
        /// rejection of a zero-length vector is up to the COM object.
        /// </summary>
        [DispId(17)]
        double ToolVectorX
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(17)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(17)]
            [param: In]
            set;
        }
        
        [DispId(18)]
        double ToolVectorY
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(18)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(18)]
            [param: In]
            set;
        }
        
        [DispId(19)]
        double ToolVectorZ
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(19)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(19)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Holder and overall dimensions are plain doubles, separate from the shank values below.
        /// </summary>
        [DispId(20)]
        double HolderDiameter
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
            [param: In]
            set;
        }
        
        [DispId(21)]
        double OverallLength
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(21)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(21)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// The shank style is an enum, and the four dimensions that follow are separate doubles, so
        /// changing the style does not change them in these signatures.
        /// </summary>
        [DispId(22)]
        espToolMillShankType ShankType
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(22)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(22)]
            [param: In]
            set;
        }
        
        [DispId(23)]
        double ShankTopDiameter
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(23)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(23)]
            [param: In]
            set;
        }
        
        [DispId(24)]
        double ShankDiameter
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(24)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(24)]
            [param: In]
            set;
        }
        
        [DispId(25)]
        double ShankBottomLength
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// A double passed by value like the other shank values, with no unit carried by the
        /// property itself.
        /// </summary>
        [DispId(26)]
        double ShankAngle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(26)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(26)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// A separate property from OverallLength and CuttingLength, with no relation between them
        /// enforced in managed code.
        /// </summary>
        [DispId(27)]
        double ToolLength
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(27)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(27)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Ten numeric custom slots follow with consecutive dispatch IDs 28 to 37, one property per
        /// slot rather than an indexed collection, so code that loops over them must name each
        /// property or call IDispatch by ID.
        /// </summary>
        [DispId(28)]
        double CustomSetting1
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(28)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(28)]
            [param: In]
            set;
        }
        
        [DispId(29)]
        double CustomSetting2
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(29)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(29)]
            [param: In]
            set;
        }
        
        [DispId(30)]
        double CustomSetting3
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
            [param: In]
            set;
        }
        
        [DispId(31)]
        double CustomSetting4
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(31)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(31)]
            [param: In]
            set;
        }
        
        [DispId(32)]
        double CustomSetting5
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(32)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(32)]
            [param: In]
            set;
        }
        
        [DispId(33)]
        double CustomSetting6
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(33)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(33)]
            [param: In]
            set;
        }
        
        [DispId(34)]
        double CustomSetting7
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(34)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(34)]
            [param: In]
            set;
        }
        
        [DispId(35)]
        double CustomSetting8
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(35)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(35)]
            [param: In]
            set;
        }
        
        [DispId(36)]
        double CustomSetting9
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(36)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(36)]
            [param: In]
            set;
        }
        
        [DispId(37)]
        double CustomSetting10
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(37)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(37)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// The flute count is an int, so the value crosses as a 32-bit integer without conversion.
        /// </summary>
        [DispId(38)]
        int NumberOfFlutes
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(38)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(38)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Diameter, corner radius, tip and upper diameter are independent doubles, so setting
        /// ToolDiameter does not adjust ToolRadius or any other value through this interface.
        /// </summary>
        [DispId(39)]
        double ToolDiameter
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(39)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(39)]
            [param: In]
            set;
        }
        
        [DispId(40)]
        double ToolRadius
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(40)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(40)]
            [param: In]
            set;
        }
        
        [DispId(41)]
        double ToolTip
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(41)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(41)]
            [param: In]
            set;
        }
        
        [DispId(42)]
        double ToolUpperDiameter
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(42)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(42)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Passed by value like the other cutting dimensions.
        /// </summary>
        [DispId(43)]
        double CuttingLength
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(43)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(43)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// An enum from the constants namespace, marshalled as its underlying integer.
        /// </summary>
        [DispId(44)]
        espSpindleDirection SpindleDirection
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(44)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(44)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Turret and station are separate ints, so placing a tool takes two calls, one for each.
        /// </summary>
        [DispId(45)]
        int TurretID
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(45)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(45)]
            [param: In]
            set;
        }
        
        [DispId(46)]
        int StationID
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(46)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(46)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Orientation is an enum like the other style settings and crosses as an integer.
        /// </summary>
        [DispId(47)]
        espMillToolOrientation Orientation
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(47)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(47)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Exposed as a raw int, and no packing of the value is applied on the managed side.
        /// </summary>
        [DispId(48)]
        int SimulationColor
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(48)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(48)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// The unit is a separate setting from the dimensions, so the doubles above cross unchanged
        /// whatever this value holds.
        /// </summary>
        [DispId(49)]
        espUnitType ToolUnit
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(49)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(49)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Typed with the general tool enum rather than a corner-round-specific one, so any member
        /// of that enum can be sent.
        /// </summary>
        [DispId(50)]
        espToolType ToolStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(50)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(50)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// The one interface-typed property, holding another COM object rather than a value.
        /// </summary>
        [DispId(51)]
        IGeometry ShankGeometry
        {
            // The returned interface pointer is wrapped in a runtime callable wrapper, and the COM
            // object stays referenced until that wrapper is released or collected.
            [MethodImpl(MethodImplOptions.InternalCall), DispId(51)][return: MarshalAs(UnmanagedType.Interface)]
            get;
            // The setter passes the COM interface pointer of the given object.
            [MethodImpl(MethodImplOptions.InternalCall), DispId(51)]
            [param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }
    }
}
