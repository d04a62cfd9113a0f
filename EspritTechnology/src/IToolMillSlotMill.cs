/*
 * Declares a COM-imported interface through which managed code reads and writes the settings of a
 * slot mill tool object that lives in an unmanaged COM server. No managed code implements it, so
 * the runtime forwards every property access to that object. Each of the 54 properties has a
 * getter and a setter that share one dispatch ID, numbered 1 through 54 with no gaps. Late-bound
 * callers reach a property by that ID, while early-bound callers reach it by vtable slot, and
 * those slots follow declaration order. Strings cross the boundary as BSTRs, enums as their
 * underlying integers, doubles and ints unchanged, and the shank geometry as a COM interface
 * pointer.
 */
namespace EspritTechnology
{
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///  Contains the geometry parameters and status.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4288)))]
    [System.Runtime.InteropServices.GuidAttribute("BE2225BD-DDAB-4C86-BFAE-656BDEB9AECE")]
    public interface IToolMillSlotMill
    {
        
        /// <summary>
        ///  Comment string of technology.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        string Comment
        {
            // No InterfaceType attribute is applied, so the interface is treated as dual.
            // IUnknown's three methods take vtable slots 0 to 2 and IDispatch's four take slots 3
            // to 6, which puts this getter at slot 7. Each later accessor takes the next slot in
            // declaration order, getter before setter. Moving, adding or removing an accessor
            // anywhere but the end therefore shifts every slot after it, and early-bound calls
            // would then land on the wrong server method.
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // This setter shares DispId 1 with the getter, so a late-bound write is a property-put
            // on ID 1, and early-bound it occupies slot 8. The marshaler copies the managed string
            // into a BSTR allocated for the call and frees it afterwards. A null string arrives at
            // the server as a null BSTR. The In attribute means nothing is copied back into the
            // caller's variable.
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        ///  The tool number.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        int ToolNumber
        {
            // Slot 9. The value is a 32-bit signed integer and is returned without conversion.
            // PreserveSig is not applied, so a failing HRESULT from the server is raised as an
            // exception here rather than returned, and the caller gets no value in that case.
            [System.Runtime.InteropServices.DispIdAttribute(2)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 10. The int is passed by value. Nothing on the managed side checks its range,
            // so zero, negative numbers and duplicates of another tool's number all reach the
            // server exactly as given.
            [System.Runtime.InteropServices.DispIdAttribute(2)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The tool diameter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        double ToolDiameter
        {
            // Slot 11. For the property declared n-th, the getter sits at slot 7 + 2(n − 1) and
            // the setter one slot later. ToolDiameter is third (n = 3), which gives 7 + 4 = 11
            // here and 12 for the setter below.
            [System.Runtime.InteropServices.DispIdAttribute(3)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 12. The double travels as an 8-byte IEEE value without conversion. NaN,
            // infinity and negative values are not filtered on the managed side.
            [System.Runtime.InteropServices.DispIdAttribute(3)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The tool length.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        double ToolLength
        {
            // Slot 13, DispId 4. A late-bound property-get on ID 4 reaches this getter, and a
            // property-put on the same ID reaches the setter below.
            [System.Runtime.InteropServices.DispIdAttribute(4)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 14. Like the other double setters, this passes the value through unchanged and
            // copies nothing back.
            [System.Runtime.InteropServices.DispIdAttribute(4)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The tool style.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        EspritConstants.espToolType ToolStyle
        {
            // Slot 15. The enum is marshaled as its underlying integer. C# does not validate enum
            // values, so whatever integer the server holds comes back even if it matches no named
            // member of espToolType.
            [System.Runtime.InteropServices.DispIdAttribute(5)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 16. Any integer cast to espToolType compiles and is sent as it is. Only named
            // members carry a meaning the enum itself defines.
            [System.Runtime.InteropServices.DispIdAttribute(5)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The number of flutes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        int NumberOfFlutes
        {
            // Slot 17, DispId 6. The int crosses the boundary unchanged.
            [System.Runtime.InteropServices.DispIdAttribute(6)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 18. Zero or negative flute counts are not rejected on the managed side; the
            // server receives the int as given.
            [System.Runtime.InteropServices.DispIdAttribute(6)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The length register.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        int LengthCompRegister
        {
            // Slot 19, DispId 7. The register value is a plain int and is not checked against any
            // register range here.
            [System.Runtime.InteropServices.DispIdAttribute(7)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 20. The int passes through unchanged.
            [System.Runtime.InteropServices.DispIdAttribute(7)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The z-axis shift.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        double ToolShiftZ
        {
            // Slot 21. The three shift properties are not adjacent: ToolShiftZ has DispId 8,
            // ToolShiftX DispId 20 and ToolShiftY DispId 29. Each ID follows the property's
            // position in the declaration, not its axis, so code that looks properties up by ID
            // cannot assume X, Y and Z run in sequence.
            [System.Runtime.InteropServices.DispIdAttribute(8)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 22. Each shift component is written by its own call. Changing a full offset
            // therefore takes three calls, and the server can see a partly updated shift between
            // them.
            [System.Runtime.InteropServices.DispIdAttribute(8)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The x-axis tool change location.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        double XTCLocation
        {
            // Slot 23. The three tool change locations XTC, YTC and ZTC have consecutive DispIds
            // 9, 10 and 11, unlike the shifts.
            [System.Runtime.InteropServices.DispIdAttribute(9)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 24. The double passes through unchanged.
            [System.Runtime.InteropServices.DispIdAttribute(9)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The y-axis tool change location.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        double YTCLocation
        {
            // Slot 25, DispId 10.
            [System.Runtime.InteropServices.DispIdAttribute(10)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 26. As with the other location setters, each axis is written separately.
            [System.Runtime.InteropServices.DispIdAttribute(10)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The z-axis tool change location.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        double ZTCLocation
        {
            // Slot 27, DispId 11.
            [System.Runtime.InteropServices.DispIdAttribute(11)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 28. After this call, all three tool change location axes have been set only if
            // the X and Y setters were called as well.
            [System.Runtime.InteropServices.DispIdAttribute(11)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The initial clearance.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        double InitialClearance
        {
            // Slot 29, DispId 12.
            [System.Runtime.InteropServices.DispIdAttribute(12)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 30. The value is not range-checked on the managed side.
            [System.Runtime.InteropServices.DispIdAttribute(12)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The spindle direction.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        EspritConstants.espSpindleDirection SpindleDirection
        {
            // Slot 31. The enum is read as its underlying integer of espSpindleDirection, with no
            // check that it names a member.
            [System.Runtime.InteropServices.DispIdAttribute(13)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 32. An integer cast to the enum is sent as it is.
            [System.Runtime.InteropServices.DispIdAttribute(13)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The coolant type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        EspritConstants.espCoolantType Coolant
        {
            // Slot 33, DispId 14. The value comes back as an espCoolantType integer.
            [System.Runtime.InteropServices.DispIdAttribute(14)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 34.
            [System.Runtime.InteropServices.DispIdAttribute(14)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The tool bottom radius.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        double BottomRadius
        {
            // Slot 35, DispId 15. The radius is a double returned as stored by the server.
            [System.Runtime.InteropServices.DispIdAttribute(15)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 36. Nothing here relates this radius to ToolDiameter or CornerRadiusType, so
            // the managed side accepts any pairing of the three.
            [System.Runtime.InteropServices.DispIdAttribute(15)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The corner type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        EspritConstants.espToolMillCornerRadiusType CornerRadiusType
        {
            // Slot 37. The corner type comes back as the integer of espToolMillCornerRadiusType.
            [System.Runtime.InteropServices.DispIdAttribute(16)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 38. This setter and the BottomRadius setter are separate calls, and neither one
            // sets the other.
            [System.Runtime.InteropServices.DispIdAttribute(16)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The tool thickness.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        double ToolThickness
        {
            // Slot 39, DispId 17.
            [System.Runtime.InteropServices.DispIdAttribute(17)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 40. The value passes through without checks.
            [System.Runtime.InteropServices.DispIdAttribute(17)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The tool material.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        string ToolMaterial
        {
            // Slot 41. The server's BSTR is converted to a managed string, and the marshaler frees
            // the BSTR. The caller owns only the managed copy. A null BSTR comes back as a null
            // string.
            [System.Runtime.InteropServices.DispIdAttribute(18)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 42. As with Comment, the string is copied into a temporary BSTR that is freed
            // after the call.
            [System.Runtime.InteropServices.DispIdAttribute(18)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        ///  The ID number.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        string ToolID
        {
            // Slot 43. Despite the summary, the value is a BSTR string, so leading zeros and
            // non-digit characters are carried through as text unchanged.
            [System.Runtime.InteropServices.DispIdAttribute(19)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 44. A null string is sent as a null BSTR, and an empty string as a zero-length
            // BSTR.
            [System.Runtime.InteropServices.DispIdAttribute(19)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        ///  The x-axis tool shift.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        double ToolShiftX
        {
            // Slot 45, DispId 20. This is the X component of the shift; Y and Z sit at DispIds 29
            // and 8.
            [System.Runtime.InteropServices.DispIdAttribute(20)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 46.
            [System.Runtime.InteropServices.DispIdAttribute(20)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The tool unit.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        EspritConstants.espUnitType ToolUnit
        {
            // Slot 47. The unit comes back as the integer of espUnitType. The interface itself
            // converts none of the length values when this changes.
            [System.Runtime.InteropServices.DispIdAttribute(21)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 48. Setting the unit is a single call. Any rescaling of the other values would
            // be the server's doing, not this interface's.
            [System.Runtime.InteropServices.DispIdAttribute(21)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The tool orientation.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        EspritConstants.espMillToolOrientation Orientation
        {
            // Slot 49, DispId 22. The value is an espMillToolOrientation integer.
            [System.Runtime.InteropServices.DispIdAttribute(22)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 50.
            [System.Runtime.InteropServices.DispIdAttribute(22)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The tool holder diameter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        double HolderDiameter
        {
            // Slot 51, DispId 23.
            [System.Runtime.InteropServices.DispIdAttribute(23)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 52.
            [System.Runtime.InteropServices.DispIdAttribute(23)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The shank diameter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        double ShankDiameter
        {
            // Slot 53, DispId 24.
            [System.Runtime.InteropServices.DispIdAttribute(24)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 54. Nothing here keeps the shank diameter consistent with HolderDiameter or
            // ShankTopDiameter.
            [System.Runtime.InteropServices.DispIdAttribute(24)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The overall length.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        double OverallLength
        {
            // Slot 55, DispId 25.
            [System.Runtime.InteropServices.DispIdAttribute(25)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 56. OverallLength and CuttingLength are set independently, and no relation
            // between them is enforced here.
            [System.Runtime.InteropServices.DispIdAttribute(25)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The cutting length.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        double CuttingLength
        {
            // Slot 57, DispId 26.
            [System.Runtime.InteropServices.DispIdAttribute(26)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 58.
            [System.Runtime.InteropServices.DispIdAttribute(26)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The turret ID.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        int TurretID
        {
            // Slot 59, DispId 27. The value is a plain int.
            [System.Runtime.InteropServices.DispIdAttribute(27)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 60. TurretID and StationID are set by separate calls.
            [System.Runtime.InteropServices.DispIdAttribute(27)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The station ID.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        int StationID
        {
            // Slot 61, DispId 28.
            [System.Runtime.InteropServices.DispIdAttribute(28)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 62.
            [System.Runtime.InteropServices.DispIdAttribute(28)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The y-axis tool shift.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        double ToolShiftY
        {
            // Slot 63, DispId 29. This is the last of the three shift components in declaration
            // order, though it is Y rather than Z.
            [System.Runtime.InteropServices.DispIdAttribute(29)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 64.
            [System.Runtime.InteropServices.DispIdAttribute(29)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The x-axis tool vector.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        double ToolVectorX
        {
            // Slot 65. The tool vector components have consecutive DispIds 30, 31 and 32.
            [System.Runtime.InteropServices.DispIdAttribute(30)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 66. Each component is written alone, and nothing here normalizes the vector.
            // Writing X = 0 then Z = 1 passes through a state where only X has changed, which the
            // server can observe between calls.
            [System.Runtime.InteropServices.DispIdAttribute(30)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The y-axis tool vector.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        double ToolVectorY
        {
            // Slot 67, DispId 31.
            [System.Runtime.InteropServices.DispIdAttribute(31)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 68.
            [System.Runtime.InteropServices.DispIdAttribute(31)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The z-axis tool vector.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        double ToolVectorZ
        {
            // Slot 69, DispId 32.
            [System.Runtime.InteropServices.DispIdAttribute(32)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 70. The vector is complete on the server only after all three component setters
            // have run.
            [System.Runtime.InteropServices.DispIdAttribute(32)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The simulation color.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        int SimulationColor
        {
            // Slot 71, DispId 33. The colour is carried as a 32-bit int exactly as the server
            // stores it.
            [System.Runtime.InteropServices.DispIdAttribute(33)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 72. The int passes through without conversion.
            [System.Runtime.InteropServices.DispIdAttribute(33)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The custom setting 1.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        double CustomSetting1
        {
            // Slot 73. CustomSetting n has DispId 33 + n, so CustomSetting1 is 34 and
            // CustomSetting10 is 43. Its getter sits at slot 71 + 2n.
            [System.Runtime.InteropServices.DispIdAttribute(34)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 74. The double passes through unchanged.
            [System.Runtime.InteropServices.DispIdAttribute(34)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The custom setting 2.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        double CustomSetting2
        {
            // Slot 75, DispId 35, which is 33 + 2.
            [System.Runtime.InteropServices.DispIdAttribute(35)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 76.
            [System.Runtime.InteropServices.DispIdAttribute(35)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The custom setting 3.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        double CustomSetting3
        {
            // Slot 77, DispId 36.
            [System.Runtime.InteropServices.DispIdAttribute(36)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 78.
            [System.Runtime.InteropServices.DispIdAttribute(36)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The custom setting 4.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        double CustomSetting4
        {
            // Slot 79, DispId 37.
            [System.Runtime.InteropServices.DispIdAttribute(37)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 80.
            [System.Runtime.InteropServices.DispIdAttribute(37)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The custom setting 5.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        double CustomSetting5
        {
            // Slot 81, DispId 38.
            [System.Runtime.InteropServices.DispIdAttribute(38)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 82.
            [System.Runtime.InteropServices.DispIdAttribute(38)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The custom setting 6.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        double CustomSetting6
        {
            // Slot 83, DispId 39.
            [System.Runtime.InteropServices.DispIdAttribute(39)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 84.
            [System.Runtime.InteropServices.DispIdAttribute(39)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The custom setting 7.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        double CustomSetting7
        {
            // Slot 85, DispId 40.
            [System.Runtime.InteropServices.DispIdAttribute(40)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 86.
            [System.Runtime.InteropServices.DispIdAttribute(40)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The custom setting 8.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        double CustomSetting8
        {
            // Slot 87, DispId 41.
            [System.Runtime.InteropServices.DispIdAttribute(41)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 88.
            [System.Runtime.InteropServices.DispIdAttribute(41)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The custom setting 9.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        double CustomSetting9
        {
            // Slot 89, DispId 42.
            [System.Runtime.InteropServices.DispIdAttribute(42)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 90.
            [System.Runtime.InteropServices.DispIdAttribute(42)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The custom setting 10.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(43)]
        double CustomSetting10
        {
            // Slot 91, DispId 43, which is 33 + 10: the last custom setting.
            [System.Runtime.InteropServices.DispIdAttribute(43)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 92.
            [System.Runtime.InteropServices.DispIdAttribute(43)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The x-axis tool change movement type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(44)]
        EspritConstants.espToolChangeMovementType XTCMovement
        {
            // Slot 93. The movement types for X, Y and Z have consecutive DispIds 44, 45 and 46,
            // and each comes back as an espToolChangeMovementType integer.
            [System.Runtime.InteropServices.DispIdAttribute(44)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 94. Each axis's movement is set by its own call, separate from the XTC, YTC and
            // ZTC locations.
            [System.Runtime.InteropServices.DispIdAttribute(44)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The y-axis tool change movement type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(45)]
        EspritConstants.espToolChangeMovementType YTCMovement
        {
            // Slot 95, DispId 45.
            [System.Runtime.InteropServices.DispIdAttribute(45)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 96.
            [System.Runtime.InteropServices.DispIdAttribute(45)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The z-axis tool change movement type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(46)]
        EspritConstants.espToolChangeMovementType ZTCMovement
        {
            // Slot 97, DispId 46.
            [System.Runtime.InteropServices.DispIdAttribute(46)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 98.
            [System.Runtime.InteropServices.DispIdAttribute(46)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The shank type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(47)]
        EspritConstants.espToolMillShankType ShankType
        {
            // Slot 99, DispId 47. The value is an espToolMillShankType integer.
            [System.Runtime.InteropServices.DispIdAttribute(47)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 100. Changing the shank type here does not itself change any shank dimension on
            // the managed side.
            [System.Runtime.InteropServices.DispIdAttribute(47)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The shank top diameter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(48)]
        double ShankTopDiameter
        {
            // Slot 101, DispId 48.
            [System.Runtime.InteropServices.DispIdAttribute(48)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 102.
            [System.Runtime.InteropServices.DispIdAttribute(48)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The shank bottom length.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(49)]
        double ShankBottomLength
        {
            // Slot 103, DispId 49.
            [System.Runtime.InteropServices.DispIdAttribute(49)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 104.
            [System.Runtime.InteropServices.DispIdAttribute(49)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The shank angle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(50)]
        double ShankAngle
        {
            // Slot 105, DispId 50. The angle is a double, and this interface defines no unit for
            // it.
            [System.Runtime.InteropServices.DispIdAttribute(50)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 106.
            [System.Runtime.InteropServices.DispIdAttribute(50)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The slot mill type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(51)]
        EspritConstants.espToolMillSlotMillType SlotMillType
        {
            // Slot 107, DispId 51. The value is an espToolMillSlotMillType integer.
            [System.Runtime.InteropServices.DispIdAttribute(51)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 108.
            [System.Runtime.InteropServices.DispIdAttribute(51)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The shank extension.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(52)]
        double ShankExtension
        {
            // Slot 109, DispId 52.
            [System.Runtime.InteropServices.DispIdAttribute(52)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 110.
            [System.Runtime.InteropServices.DispIdAttribute(52)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The top radius.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(53)]
        double TopRadius
        {
            // Slot 111, DispId 53.
            [System.Runtime.InteropServices.DispIdAttribute(53)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 112. TopRadius and BottomRadius are independent setters.
            [System.Runtime.InteropServices.DispIdAttribute(53)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        ///  The shank geometry.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(54)]
        IGeometry ShankGeometry
        {
            // Slot 113, which is 7 + 2(54 − 1), the last getter. The interface pointer comes back
            // wrapped in a runtime callable wrapper. The runtime keeps one wrapper per COM object
            // identity, so repeated reads of the same server object give the same managed
            // reference. A null pointer comes back as null.
            [System.Runtime.InteropServices.DispIdAttribute(54)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            
            // Slot 114, the last slot. The object's COM interface pointer is passed for the call,
            // and null is sent as a null pointer. Under COM rules the server must AddRef the
            // pointer if it keeps it, so the caller's own reference is not given away.
            [System.Runtime.InteropServices.DispIdAttribute(54)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }
    }
}
