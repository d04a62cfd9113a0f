/*
 * Exposes a COM object's tool record to .NET code as a set of read/write properties: identity and
 * comment text, coolant, offsets, tool-change locations and movements, tool vector, holder and
 * shank dimensions, ten custom numeric settings, cutting sizes, turret placement, display colour,
 * unit, style and shank geometry. No managed code or state lives here. Each getter and setter is a
 * runtime stub that marshals the call into the COM object, which holds the values and does any
 * checking. Late-bound callers reach a property by its dispatch ID. Early-bound callers reach it
 * by its declaration position. So both must stay in step with the COM type library. The enumerated
 * property types come from the EspritConstants namespace imported here.
 */
using EspritConstants;
#pragma warning disable CS1591, CS0108, CS0114

namespace EspritTechnology
{
    /// <summary>
    /// With ComImport the runtime never looks for a managed body. A COM object is cast to this
    /// interface by querying for the Guid below, and the cast fails if the object does not
    /// implement that interface ID. There is no InterfaceType attribute, so the interface is
    /// treated as dual. That makes the order of the members below the vtable layout: inserting,
    /// removing or reordering a property shifts every later slot and breaks early-bound calls. The
    /// TypeLibType flag value is kept as the type library declares it.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType((short)4288)]
    [global::System.Runtime.InteropServices.Guid("FE0C6AA9-5D13-424B-936C-66C8AAD65D14")]
    [global::System.Runtime.InteropServices.ComImport]
    public interface IToolMillReamer
    {
        /// <summary>
        /// Dispatch ID 1 is repeated on the property and on both accessors so that late-bound get
        /// and put calls resolve to the same member. The same pattern holds for every property
        /// below, each with its own ID.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1)]
        string Comment
        {
            // InternalCall on each accessor means the runtime supplies the stub that forwards to
            // the COM object. Adding a managed body or changing the attribute would stop the call
            // from reaching the object.
            [global::System.Runtime.InteropServices.DispId(1)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter's value is marshalled as a BSTR. The runtime allocates the native string
            // for the call and releases it afterward, so the caller keeps ownership of its .NET
            // string. The In attribute limits marshalling to the caller-to-object direction.
            [global::System.Runtime.InteropServices.DispId(1)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// Coolant is typed with an EspritConstants enumeration. It crosses the COM boundary as its
        /// underlying integer, so the enum's values must match the type library's constants.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(2)]
        espCoolantType Coolant
        {
            // There is no MarshalAs attribute here: enumerations use default integer marshalling,
            // unlike the string properties, which need an explicit BStr attribute.
            [global::System.Runtime.InteropServices.DispId(2)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Any integer cast to the enum type can be passed through this setter. Whether an
            // undefined value is accepted is up to the COM object, not this declaration.
            [global::System.Runtime.InteropServices.DispId(2)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// InitialClearance is written on one line but carries the same attributes as the
        /// multi-line properties: DispId 3 on the property and both accessors, InternalCall stubs,
        /// and an In-only setter value. Doubles marshal directly as 8-byte floating-point values.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(3)]
        double InitialClearance { [global::System.Runtime.InteropServices.DispId(3)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(3)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// LengthCompRegister is a plain int with DispId 4. No range is enforced on this side, so
        /// any limit on register numbers comes from the COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(4)]
        int LengthCompRegister { [global::System.Runtime.InteropServices.DispId(4)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(4)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ToolID is the second BSTR property, with DispId 5. Its getter returns a new .NET string
        /// built from the native BSTR, so changing that string later does not change the object's
        /// value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(5)]
        string ToolID
        {
            // The return MarshalAs attribute is what makes the getter's native BSTR become a .NET
            // string. Removing it would change the marshalling from the type library's BSTR.
            [global::System.Runtime.InteropServices.DispId(5)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // As with Comment, the setter's In and BStr attributes must stay together. Dropping
            // BStr would marshal the string in a different native format than the COM object
            // expects.
            [global::System.Runtime.InteropServices.DispId(5)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// ToolMaterial is stored as free text with DispId 6 rather than as an enumeration, so no
        /// value check happens in managed code.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(6)]
        string ToolMaterial
        {
            // The getter allocates a fresh .NET string on each call. Repeated reads in a loop each
            // cross the COM boundary.
            [global::System.Runtime.InteropServices.DispId(6)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter sends the whole string each time. Any trimming or length limit is
            // applied, if at all, by the COM object.
            [global::System.Runtime.InteropServices.DispId(6)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// ToolNumber is an int with DispId 7. It is declared in the multi-line form, but it
        /// marshals exactly like the one-line int properties.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(7)]
        int ToolNumber
        {
            // A getter is a COM call: reading it twice asks the object twice, and the value can
            // change between reads if other code sets it.
            [global::System.Runtime.InteropServices.DispId(7)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // An In-only int setter. The value is copied to the object and nothing is returned to
            // the caller, so a failure shows up only as a COM exception.
            [global::System.Runtime.InteropServices.DispId(7)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// ToolShiftX, ToolShiftY and ToolShiftZ take consecutive IDs 8 to 10. They are three
        /// independent doubles, so setting one never changes the others from this side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(8)]
        double ToolShiftX { [global::System.Runtime.InteropServices.DispId(8)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(8)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ToolShiftY, DispId 9, follows the same one-line double pattern. Its place between X and
        /// Z also fixes its vtable slot.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(9)]
        double ToolShiftY { [global::System.Runtime.InteropServices.DispId(9)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(9)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ToolShiftZ, DispId 10, is the last of the shift triple. The next member starts the
        /// location triple at ID 11.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(10)]
        double ToolShiftZ { [global::System.Runtime.InteropServices.DispId(10)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(10)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// XTCLocation, YTCLocation and ZTCLocation use IDs 11 to 13. They are grouped here and
        /// matched with the movement properties 14 to 16 further down.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(11)]
        double XTCLocation { [global::System.Runtime.InteropServices.DispId(11)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(11)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// YTCLocation, DispId 12, is a double marshalled by value with no conversion.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(12)]
        double YTCLocation { [global::System.Runtime.InteropServices.DispId(12)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(12)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ZTCLocation, DispId 13, ends the location triple. Keep its position if properties are
        /// added, since the vtable order depends on it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(13)]
        double ZTCLocation { [global::System.Runtime.InteropServices.DispId(13)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(13)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// XTCMovement uses the espToolChangeMovementType enumeration, shared with YTCMovement and
        /// ZTCMovement. A new enum constant must exist in the type library as well before the COM
        /// object can recognise it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(14)]
        espToolChangeMovementType XTCMovement
        {
            // The getter returns the enum as its integer value. A value the managed enum does not
            // define still comes back, just without a named constant.
            [global::System.Runtime.InteropServices.DispId(14)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter passes the integer value in. Any check against the movement constants is
            // done by the COM object.
            [global::System.Runtime.InteropServices.DispId(14)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// YTCMovement, DispId 15, is declared like XTCMovement and marshals as an integer-backed
        /// enumeration.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(15)]
        espToolChangeMovementType YTCMovement
        {
            // The getter is the runtime stub for dispatch ID 15. Read and write use the same ID,
            // so late-bound callers name it once.
            [global::System.Runtime.InteropServices.DispId(15)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter is In-only, so nothing flows back to the caller through the argument.
            [global::System.Runtime.InteropServices.DispId(15)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// ZTCMovement, DispId 16, completes the three movement axes that pair with the location
        /// properties above.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(16)]
        espToolChangeMovementType ZTCMovement
        {
            // The getter follows the same enum pattern. Changing the declared type here would
            // change the marshalled size and break the slot contract.
            [global::System.Runtime.InteropServices.DispId(16)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter for ID 16 is the last in the tool-change group. ToolVectorX follows at ID
            // 17.
            [global::System.Runtime.InteropServices.DispId(16)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// ToolVectorX, ToolVectorY and ToolVectorZ are stored as three separate doubles with IDs
        /// 17 to 19. No normalisation is done on this side, so setting one component leaves the
        /// others as they were.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(17)]
        double ToolVectorX { [global::System.Runtime.InteropServices.DispId(17)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(17)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ToolVectorY, DispId 18. Writes to it go straight to the object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(18)]
        double ToolVectorY { [global::System.Runtime.InteropServices.DispId(18)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(18)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ToolVectorZ, DispId 19. A caller that needs a consistent vector must set all three
        /// components itself.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(19)]
        double ToolVectorZ { [global::System.Runtime.InteropServices.DispId(19)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(19)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// HolderDiameter, DispId 20, starts the block of size properties: holder, overall length,
        /// shank and tool length.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(20)]
        double HolderDiameter { [global::System.Runtime.InteropServices.DispId(20)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(20)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// OverallLength, DispId 21. This declaration does not check it against ToolLength or the
        /// shank lengths.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(21)]
        double OverallLength { [global::System.Runtime.InteropServices.DispId(21)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(21)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ShankType uses the espToolMillShankType enumeration with DispId 22. It sits between the
        /// holder sizes and the shank sizes, and that position is part of the vtable contract.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(22)]
        espToolMillShankType ShankType
        {
            // The getter returns the shank type as an integer-backed enumeration value.
            [global::System.Runtime.InteropServices.DispId(22)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter only forwards the value. Whether it affects the shank dimensions or
            // ShankGeometry is decided by the COM object.
            [global::System.Runtime.InteropServices.DispId(22)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// ShankTopDiameter, DispId 23, is the first of four shank doubles, IDs 23 to 26.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(23)]
        double ShankTopDiameter { [global::System.Runtime.InteropServices.DispId(23)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(23)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ShankDiameter, DispId 24, is marshalled by value like the other shank sizes.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(24)]
        double ShankDiameter { [global::System.Runtime.InteropServices.DispId(24)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(24)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ShankBottomLength, DispId 25. No relation to OverallLength is enforced here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(25)]
        double ShankBottomLength { [global::System.Runtime.InteropServices.DispId(25)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(25)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ShankAngle, DispId 26. It is a bare double, so its unit is whatever the COM object uses.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(26)]
        double ShankAngle { [global::System.Runtime.InteropServices.DispId(26)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(26)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ToolLength, DispId 27, is the last dimension before the custom settings block.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(27)]
        double ToolLength { [global::System.Runtime.InteropServices.DispId(27)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(27)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CustomSetting1 through CustomSetting10 take consecutive IDs 28 to 37. For example,
        /// CustomSetting4 is 28 plus 3, which is 31. They are ten separate doubles, not an indexed
        /// collection, so code that loops over them must name each one.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(28)]
        double CustomSetting1 { [global::System.Runtime.InteropServices.DispId(28)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(28)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CustomSetting2, DispId 29, follows the one-line double pattern.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(29)]
        double CustomSetting2 { [global::System.Runtime.InteropServices.DispId(29)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(29)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CustomSetting3, DispId 30. Its meaning is not defined by this declaration.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(30)]
        double CustomSetting3 { [global::System.Runtime.InteropServices.DispId(30)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(30)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CustomSetting4, DispId 31, matches the worked example above.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(31)]
        double CustomSetting4 { [global::System.Runtime.InteropServices.DispId(31)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(31)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CustomSetting5, DispId 32, sits halfway through the custom block.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(32)]
        double CustomSetting5 { [global::System.Runtime.InteropServices.DispId(32)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(32)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CustomSetting6, DispId 33, is marshalled by value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(33)]
        double CustomSetting6 { [global::System.Runtime.InteropServices.DispId(33)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(33)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CustomSetting7, DispId 34, keeps the consecutive numbering.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(34)]
        double CustomSetting7 { [global::System.Runtime.InteropServices.DispId(34)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(34)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CustomSetting8, DispId 35. Its position sets its vtable slot.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(35)]
        double CustomSetting8 { [global::System.Runtime.InteropServices.DispId(35)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(35)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CustomSetting9, DispId 36.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(36)]
        double CustomSetting9 { [global::System.Runtime.InteropServices.DispId(36)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(36)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CustomSetting10, DispId 37, is the last custom value. CuttingLength continues the
        /// numbering at 38.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(37)]
        double CustomSetting10 { [global::System.Runtime.InteropServices.DispId(37)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(37)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// CuttingLength, DispId 38, is a double. Its relation to FluteLength further down is not
        /// stated here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(38)]
        double CuttingLength { [global::System.Runtime.InteropServices.DispId(38)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(38)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ToolDiameter, DispId 39. No positive or range check is made on the managed side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(39)]
        double ToolDiameter { [global::System.Runtime.InteropServices.DispId(39)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(39)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// NumberOfFlutes is an int with DispId 40. Zero or negative values pass through unchanged,
        /// and any rejection comes back from the COM object as an exception.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(40)]
        int NumberOfFlutes
        {
            // The getter returns the stored count as an int.
            [global::System.Runtime.InteropServices.DispId(40)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter copies the value in only.
            [global::System.Runtime.InteropServices.DispId(40)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// SpindleDirection uses the espSpindleDirection enumeration with DispId 41 and follows the
        /// same integer-backed pattern.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(41)]
        espSpindleDirection SpindleDirection
        {
            // The getter returns the integer value, which may not match a named constant.
            [global::System.Runtime.InteropServices.DispId(41)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter forwards the value. Validation happens on the COM side.
            [global::System.Runtime.InteropServices.DispId(41)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// TurretID and StationID, IDs 42 and 43, are plain ints. This declaration does not tie
        /// them to each other or to any turret data.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(42)]
        int TurretID { [global::System.Runtime.InteropServices.DispId(42)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(42)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// StationID, DispId 43, uses the same one-line int form.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(43)]
        int StationID { [global::System.Runtime.InteropServices.DispId(43)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(43)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// Orientation uses espMillToolOrientation with DispId 44.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(44)]
        espMillToolOrientation Orientation
        {
            // The getter returns the orientation enumeration value.
            [global::System.Runtime.InteropServices.DispId(44)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter is In-only, and the orientation value is copied to the object.
            [global::System.Runtime.InteropServices.DispId(44)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// SimulationColor is an int with DispId 45. How the number is laid out as a colour is not
        /// defined in this declaration.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(45)]
        int SimulationColor { [global::System.Runtime.InteropServices.DispId(45)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [global::System.Runtime.InteropServices.DispId(45)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }

        /// <summary>
        /// ToolUnit uses espUnitType with DispId 46. Setting it here only stores the enum. Whether
        /// the length properties are converted is up to the COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(46)]
        espUnitType ToolUnit
        {
            // The getter reads the unit value across the COM boundary.
            [global::System.Runtime.InteropServices.DispId(46)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter passes the new unit as an integer value.
            [global::System.Runtime.InteropServices.DispId(46)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// ToolStyle is typed espToolType with DispId 47. The object reports or accepts a style
        /// through this value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(47)]
        espToolType ToolStyle
        {
            // The getter returns the style enumeration value.
            [global::System.Runtime.InteropServices.DispId(47)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter forwards the value without checking that it is consistent with this
            // interface.
            [global::System.Runtime.InteropServices.DispId(47)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// ShankGeometry is typed IGeometry with DispId 48. It is the only property that passes a
        /// COM interface pointer rather than a value, so the object behind it is shared, not
        /// copied.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(48)]
        IGeometry ShankGeometry
        {
            // The return attribute marshals the native interface pointer as a runtime-callable
            // wrapper. The caller holds a reference to the object's own geometry, not a snapshot
            // of it.
            [global::System.Runtime.InteropServices.DispId(48)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
            // The setter sends an interface pointer with the In direction. The object receives a
            // reference to the caller's geometry, and later changes to that geometry may be
            // visible to the object.
            [global::System.Runtime.InteropServices.DispId(48)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }
        /// <summary>
        /// FluteLength, DispId 49, is the last vtable slot. Only its getter carries an extra
        /// TypeLibFunc flag value, taken from the type library as it stands. New members must be
        /// appended after this one to keep every existing slot in place.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(49)]
        double FluteLength { [global::System.Runtime.InteropServices.DispId(49)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [global::System.Runtime.InteropServices.TypeLibFunc((short)64)] get; [global::System.Runtime.InteropServices.DispId(49)] [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: global::System.Runtime.InteropServices.In] set; }
    }
}
