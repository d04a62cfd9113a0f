/*
 * Declares the managed view of a COM dual interface through which .NET code reads and writes the
 * settings of a tool object held by a COM server. The interface holds no state of its own. Every
 * property get and set is a call into the COM object behind a runtime callable wrapper, which you
 * obtain by casting a COM object to this type. The 63 properties are get/set pairs of strings,
 * doubles, 32-bit ints and EspritConstants enums, with DispIds 1 to 63 rising by one in
 * declaration order. Callers can bind early through the vtable or late through IDispatch by
 * DispId, so both the member order and the DispIds have to match the server's type library.
 */
namespace EspritTechnology {

    /// <summary>
    /// ComImport marks the interface as defined outside managed code, so no managed class is
    /// expected to implement it. Casting a COM object to this type makes the runtime call
    /// QueryInterface with the GUID below, and the cast throws InvalidCastException if the object
    /// does not answer to it. The flags declare the interface dual, meaning it derives from
    /// IDispatch and can be called through either the vtable or Invoke. They also declare it
    /// non-extensible, so late-bound callers can reach only the members listed here.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    [System.Runtime.InteropServices.Guid("646E872B-973D-4A64-A8F3-4C906E456811")]
    public interface IToolLatheMiniTurning {
        /// <summary>
        /// With no InterfaceType attribute the runtime lays this interface out as dual: seven
        /// IDispatch slots come first (three from IUnknown, four from IDispatch), then two
        /// consecutive slots per property in the order declared. Counting from zero, Comment's
        /// getter is slot 7 and its setter slot 8. Inserting, removing or reordering any member or
        /// accessor shifts every later slot and sends early-bound calls to the wrong server method.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        string Comment {
            // The BStr return marshaling copies the BSTR the server returns into a new managed
            // string and frees the BSTR. The caller therefore holds its own copy, and later
            // changes on the COM side do not alter text already read.
            [System.Runtime.InteropServices.DispId(1)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter sends the text as a BSTR that the marshaler allocates for the call and
            // releases afterward, so the COM object has to copy it if it keeps it. Getter and
            // setter share DispId 1, and Invoke tells them apart by its property-get versus
            // property-put flag.
            [System.Runtime.InteropServices.DispId(1)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Coolant crosses the boundary as the integer value of its EspritConstants enum. The
        /// marshaler does no range check, so an integer cast to the enum that names no member
        /// reaches the COM object unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        EspritConstants.espCoolantType Coolant {
            // Each read goes to the COM object; the wrapper does not cache property values, so two
            // reads can differ if the server changes the setting between them.
            [System.Runtime.InteropServices.DispId(2)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Because PreserveSig is not applied, a failing HRESULT from this setter surfaces as a
            // managed exception, typically COMException, rather than a return code. Nothing on the
            // managed side rolls back values that earlier setter calls already changed.
            [System.Runtime.InteropServices.DispId(2)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// CustomSetting1 through CustomSetting10 are ten double properties with DispIds 3 to 12,
        /// so CustomSettingN has DispId N + 2. For example, CustomSetting4 is DispId 6, the number
        /// a late-bound caller gets back from GetIDsOfNames for that name.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        double CustomSetting1 {
            // Doubles travel as 8-byte IEEE values with no conversion or validation, so NaN,
            // infinities and negative numbers all reach the COM object as given.
            [System.Runtime.InteropServices.DispId(3)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(3)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// CustomSetting2 is the fourth member, with DispId 4. Because DispIds here rise by one in
        /// declaration order, DispId k has its getter at slot 5 + 2k, which puts CustomSetting2 at
        /// slots 13 and 14.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        double CustomSetting2 {
            [System.Runtime.InteropServices.DispId(4)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(4)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(5)]
        double CustomSetting3 {
            [System.Runtime.InteropServices.DispId(5)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(5)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(6)]
        double CustomSetting4 {
            [System.Runtime.InteropServices.DispId(6)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(6)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(7)]
        double CustomSetting5 {
            [System.Runtime.InteropServices.DispId(7)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(7)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(8)]
        double CustomSetting6 {
            [System.Runtime.InteropServices.DispId(8)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(8)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(9)]
        double CustomSetting7 {
            [System.Runtime.InteropServices.DispId(9)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(9)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(10)]
        double CustomSetting8 {
            [System.Runtime.InteropServices.DispId(10)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(10)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(11)]
        double CustomSetting9 {
            [System.Runtime.InteropServices.DispId(11)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(11)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// CustomSetting10 ends the block at DispId 12, with accessors at vtable slots 29 and 30.
        /// EdgeShiftRegister follows directly at DispId 13, so the ten custom settings fill a
        /// contiguous range of DispIds and slots.
        /// </summary>
        [System.Runtime.InteropServices.DispId(12)]
        double CustomSetting10 {
            [System.Runtime.InteropServices.DispId(12)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(12)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// EdgeShiftRegister is a 32-bit signed int passed by value. The interface puts no lower or
        /// upper bound on it beyond Int32's range, so negative values reach the COM object as
        /// given.
        /// </summary>
        [System.Runtime.InteropServices.DispId(13)]
        int EdgeShiftRegister {
            [System.Runtime.InteropServices.DispId(13)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(13)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// HolderBoringBarType, HolderClampStyle, HolderHand, HolderStyle and HolderType each use
        /// their own EspritConstants enum. The compiler rejects passing one holder enum where
        /// another is expected unless you add an explicit cast, while on the wire each value is
        /// only its integer.
        /// </summary>
        [System.Runtime.InteropServices.DispId(14)]
        EspritConstants.espHolderBoringBarTypes HolderBoringBarType {
            [System.Runtime.InteropServices.DispId(14)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(14)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// The managed side supplies no default for HolderClampStyle; reading it before any set
        /// returns whatever the COM object holds at that point.
        /// </summary>
        [System.Runtime.InteropServices.DispId(15)]
        EspritConstants.espHolderClampStyles HolderClampStyle {
            [System.Runtime.InteropServices.DispId(15)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(15)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// Seven properties are strings: Comment, HolderComment, HolderID, InsertComment, InsertID,
        /// ToolID and ToolMaterial. Each of their accessors states BSTR marshaling explicitly, the
        /// getter on its return value and the setter on its parameter.
        /// </summary>
        [System.Runtime.InteropServices.DispId(16)]
        string HolderComment {
            // Every read yields a new managed string, so compare two reads with string equality,
            // not reference identity.
            [System.Runtime.InteropServices.DispId(16)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.InteropServices.DispId(16)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// HolderDimensionA to HolderDimensionF are six doubles with DispIds 17 to 22, one per
        /// letter in order. HolderDimensionD, for example, is DispId 20, with accessors at vtable
        /// slots 45 and 46. The interface ties none of them to a unit; they pass as raw numbers.
        /// </summary>
        [System.Runtime.InteropServices.DispId(17)]
        double HolderDimensionA {
            [System.Runtime.InteropServices.DispId(17)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(17)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(18)]
        double HolderDimensionB {
            [System.Runtime.InteropServices.DispId(18)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(18)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(19)]
        double HolderDimensionC {
            [System.Runtime.InteropServices.DispId(19)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(19)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(20)]
        double HolderDimensionD {
            [System.Runtime.InteropServices.DispId(20)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(20)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(21)]
        double HolderDimensionE {
            [System.Runtime.InteropServices.DispId(21)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(21)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// HolderDimensionF closes the lettered block at DispId 22 (slots 49 and 50), and
        /// HolderHand follows at DispId 23.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        double HolderDimensionF {
            [System.Runtime.InteropServices.DispId(22)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(22)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// A late-bound caller that passes a plain integer through IDispatch reaches this setter by
        /// DispId 23 without the compile-time enum check that early-bound C# callers get.
        /// </summary>
        [System.Runtime.InteropServices.DispId(23)]
        EspritConstants.espHolderHand HolderHand {
            [System.Runtime.InteropServices.DispId(23)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(23)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// HolderID is a free-form BSTR. The interface sets no length limit and no uniqueness rule;
        /// whether duplicate identifiers are accepted is decided by the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(24)]
        string HolderID {
            [System.Runtime.InteropServices.DispId(24)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.InteropServices.DispId(24)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// HolderLeadAngle is a plain double. The interface states neither its angular unit nor a
        /// range, so callers have to follow whatever convention the COM object applies.
        /// </summary>
        [System.Runtime.InteropServices.DispId(25)]
        double HolderLeadAngle {
            [System.Runtime.InteropServices.DispId(25)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(25)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// HolderShankDiameter is DispId 26. The interface enforces no relation between it and
        /// ToolDiameter (DispId 44); each is set and read on its own.
        /// </summary>
        [System.Runtime.InteropServices.DispId(26)]
        double HolderShankDiameter {
            [System.Runtime.InteropServices.DispId(26)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(26)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(27)]
        EspritConstants.espHolderStyle HolderStyle {
            [System.Runtime.InteropServices.DispId(27)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(27)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// HolderType at DispId 28 ends the Holder-prefixed group, which spans DispIds 14 through
        /// 28, fifteen properties in all.
        /// </summary>
        [System.Runtime.InteropServices.DispId(28)]
        EspritConstants.espHolderType HolderType {
            [System.Runtime.InteropServices.DispId(28)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(28)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// InsertComment, InsertEdgeLength, InsertID, InsertThickness and InsertType take DispIds
        /// 29 to 33. Declaration order is alphabetical, but vtable slots depend on position, so
        /// putting a new member in its alphabetical place would shift every later slot.
        /// </summary>
        [System.Runtime.InteropServices.DispId(29)]
        string InsertComment {
            [System.Runtime.InteropServices.DispId(29)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.InteropServices.DispId(29)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// InsertEdgeLength (DispId 30) and InsertThickness (DispId 32) are doubles with InsertID
        /// between them. Neither is checked to be positive on the managed side.
        /// </summary>
        [System.Runtime.InteropServices.DispId(30)]
        double InsertEdgeLength {
            [System.Runtime.InteropServices.DispId(30)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(30)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// InsertID's getter and setter share DispId 31 and sit at vtable slots 67 and 68.
        /// </summary>
        [System.Runtime.InteropServices.DispId(31)]
        string InsertID {
            [System.Runtime.InteropServices.DispId(31)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.InteropServices.DispId(31)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        [System.Runtime.InteropServices.DispId(32)]
        double InsertThickness {
            [System.Runtime.InteropServices.DispId(32)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(32)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(33)]
        EspritConstants.espInsertType InsertType {
            [System.Runtime.InteropServices.DispId(33)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(33)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// LatheToolOrientation is an enum at DispId 34, and LatheToolOrientationAngle is a
        /// separate double at DispId 35. Setting both takes two calls, and the COM object can be
        /// observed between them in a state where only one has changed.
        /// </summary>
        [System.Runtime.InteropServices.DispId(34)]
        EspritConstants.espLatheToolOrientation LatheToolOrientation {
            [System.Runtime.InteropServices.DispId(34)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(34)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(35)]
        double LatheToolOrientationAngle {
            [System.Runtime.InteropServices.DispId(35)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(35)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// LengthCompRegister is a 32-bit int like EdgeShiftRegister. The two are independent
        /// properties, and the interface does not check one against the other.
        /// </summary>
        [System.Runtime.InteropServices.DispId(36)]
        int LengthCompRegister {
            [System.Runtime.InteropServices.DispId(36)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(36)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ReliefAngle is an unconstrained double, while SideReliefAngle at DispId 38 is typed by
        /// an enum. Only the side value is therefore limited at compile time to a named type.
        /// </summary>
        [System.Runtime.InteropServices.DispId(37)]
        double ReliefAngle {
            [System.Runtime.InteropServices.DispId(37)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(37)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(38)]
        EspritConstants.espSideReliefAngles SideReliefAngle {
            [System.Runtime.InteropServices.DispId(38)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(38)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// SimulationColor is a plain 32-bit int with no packing or range imposed here; any Int32
        /// value is passed through as is.
        /// </summary>
        [System.Runtime.InteropServices.DispId(39)]
        int SimulationColor {
            [System.Runtime.InteropServices.DispId(39)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(39)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// SpindleDirection is enum-typed like Coolant and marshals the same way, as its integer
        /// value with no range check.
        /// </summary>
        [System.Runtime.InteropServices.DispId(40)]
        EspritConstants.espSpindleDirection SpindleDirection {
            [System.Runtime.InteropServices.DispId(40)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(40)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// StationID (DispId 41) and TurretID (DispId 57) are separate ints; the interface does not
        /// check that they are consistent with each other.
        /// </summary>
        [System.Runtime.InteropServices.DispId(41)]
        int StationID {
            [System.Runtime.InteropServices.DispId(41)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(41)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ToolAngle and ToolAngle1 are two distinct doubles at DispIds 42 and 43. Late-bound
        /// lookup by name tells them apart only by the trailing digit.
        /// </summary>
        [System.Runtime.InteropServices.DispId(42)]
        double ToolAngle {
            [System.Runtime.InteropServices.DispId(42)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(42)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(43)]
        double ToolAngle1 {
            [System.Runtime.InteropServices.DispId(43)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(43)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ToolDiameter, ToolFilletRadius and ToolNoseRadius are independent doubles at DispIds 44,
        /// 45 and 49. The interface enforces no ordering or ratio among them.
        /// </summary>
        [System.Runtime.InteropServices.DispId(44)]
        double ToolDiameter {
            [System.Runtime.InteropServices.DispId(44)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(44)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(45)]
        double ToolFilletRadius {
            [System.Runtime.InteropServices.DispId(45)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(45)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ToolID is DispId 46, with accessors at vtable slots 97 and 98. Its BSTR is copied on
        /// each read like the other strings.
        /// </summary>
        [System.Runtime.InteropServices.DispId(46)]
        string ToolID {
            [System.Runtime.InteropServices.DispId(46)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.InteropServices.DispId(46)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// ToolMaterial is typed as a string rather than an enum, so the marshaler accepts any
        /// text. Whether a value is recognised is left to the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(47)]
        string ToolMaterial {
            [System.Runtime.InteropServices.DispId(47)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.InteropServices.DispId(47)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// ToolNoseCompensation uses the enum type espInsertToolCompensation, so assigning it a
        /// value from another compensation-related enum needs an explicit cast.
        /// </summary>
        [System.Runtime.InteropServices.DispId(48)]
        EspritConstants.espInsertToolCompensation ToolNoseCompensation {
            [System.Runtime.InteropServices.DispId(48)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(48)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(49)]
        double ToolNoseRadius {
            [System.Runtime.InteropServices.DispId(49)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(49)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ToolNumber is an int at DispId 50 and is independent of the string ToolID; changing one
        /// does not change the other on the managed side.
        /// </summary>
        [System.Runtime.InteropServices.DispId(50)]
        int ToolNumber {
            [System.Runtime.InteropServices.DispId(50)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(50)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ToolShiftX, ToolShiftY and ToolShiftZ are three independent doubles at DispIds 51 to 53.
        /// Moving the shift to a new point takes three setter calls, and the COM object sees each
        /// one separately.
        /// </summary>
        [System.Runtime.InteropServices.DispId(51)]
        double ToolShiftX {
            [System.Runtime.InteropServices.DispId(51)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(51)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(52)]
        double ToolShiftY {
            [System.Runtime.InteropServices.DispId(52)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(52)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(53)]
        double ToolShiftZ {
            [System.Runtime.InteropServices.DispId(53)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(53)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// This property is named ToolStyle but typed EspritConstants.espToolType. Code that looks
        /// for the value by its type name has to use this member.
        /// </summary>
        [System.Runtime.InteropServices.DispId(54)]
        EspritConstants.espToolType ToolStyle {
            [System.Runtime.InteropServices.DispId(54)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(54)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// Changing ToolUnit is a single call to the COM object. Nothing in this interface converts
        /// the double properties when the unit changes.
        /// </summary>
        [System.Runtime.InteropServices.DispId(55)]
        EspritConstants.espUnitType ToolUnit {
            [System.Runtime.InteropServices.DispId(55)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(55)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// TouchOffAngle is a plain double at DispId 56, with no unit or range stated here.
        /// </summary>
        [System.Runtime.InteropServices.DispId(56)]
        double TouchOffAngle {
            [System.Runtime.InteropServices.DispId(56)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(56)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(57)]
        int TurretID {
            [System.Runtime.InteropServices.DispId(57)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(57)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// XTCLocation, YTCLocation and ZTCLocation are doubles at DispIds 58 to 60. Each pairs by
        /// axis letter with a Movement property at 61 to 63, but the interface enforces no link
        /// between a location and its movement.
        /// </summary>
        [System.Runtime.InteropServices.DispId(58)]
        double XTCLocation {
            [System.Runtime.InteropServices.DispId(58)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(58)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(59)]
        double YTCLocation {
            [System.Runtime.InteropServices.DispId(59)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(59)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(60)]
        double ZTCLocation {
            [System.Runtime.InteropServices.DispId(60)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(60)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// XTCMovement, YTCMovement and ZTCMovement share the enum type espToolChangeMovementType,
        /// so a value read from one axis can be assigned to another without a cast.
        /// </summary>
        [System.Runtime.InteropServices.DispId(61)]
        EspritConstants.espToolChangeMovementType XTCMovement {
            [System.Runtime.InteropServices.DispId(61)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(61)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispId(62)]
        EspritConstants.espToolChangeMovementType YTCMovement {
            [System.Runtime.InteropServices.DispId(62)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(62)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ZTCMovement is the last member at DispId 63, with accessors at vtable slots 131 and 132,
        /// giving the interface 133 slots in all. Any new member has to be added after it to keep
        /// the earlier slots intact.
        /// </summary>
        [System.Runtime.InteropServices.DispId(63)]
        EspritConstants.espToolChangeMovementType ZTCMovement {
            [System.Runtime.InteropServices.DispId(63)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(63)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
    }
}
