#pragma warning disable CS1591

namespace EspritTechnology
{
    /// <summary>
    /// Because the interface is ComImport, no managed class implements it. Casting a COM object's
    /// runtime callable wrapper to it makes the runtime call QueryInterface with the Guid on the
    /// next line, and the cast fails if the object does not answer to that identifier. The
    /// TypeLibType flags mark the interface as dual (reachable through the vtable and through
    /// IDispatch), dispatchable and non-extensible. Slots follow declaration order after the seven
    /// IUnknown and IDispatch entries, so inserting, removing or reordering any member moves every
    /// later slot and breaks early-bound callers.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("B7817351-95D7-41A9-B525-5BF0EDF6D180")]
    [global::System.Runtime.InteropServices.TypeLibType((short)(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable))]
    public interface IToolMillTap
    {
        /// <summary>
        /// DispIds run from 1 here to 52 on the last property, one per property, in declaration
        /// order. Late-bound callers reach members only by these numbers, so renumbering breaks
        /// them even if vtable callers still work. The property attribute and both accessors carry
        /// the same number because IDispatch::Invoke tells a read from a write by its flags
        /// (DISPATCH_PROPERTYGET or DISPATCH_PROPERTYPUT), not by the identifier.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        string Comment
        {
            // This getter is vtable slot 7, zero-based, after IUnknown's three methods and
            // IDispatch's four. The COM side returns a BSTR, which the marshaler copies into a
            // managed string and then frees, so the caller holds only the managed copy. A failing
            // HRESULT from this call, or from any accessor in the interface, is raised as a
            // managed exception rather than returned.
            [global::System.Runtime.InteropServices.DispId(1)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // This setter is slot 8. [In] makes the value flow only toward the COM object. The
            // marshaler builds a temporary BSTR from the managed string for the duration of the
            // call and releases it afterwards, so by COM convention the callee has to copy the
            // text if it keeps it.
            [global::System.Runtime.InteropServices.DispId(1)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Enum-typed properties such as this one cross the boundary as the enum's underlying
        /// integer. Nothing on the managed side checks the range, so any integer cast to the enum
        /// type is passed through unchanged and only the COM object can reject it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        EspritConstants.espCoolantType Coolant
        {
            // Each property adds two consecutive slots, get before set, so a property with DispId
            // n has its getter at slot 5+2n and its setter at 6+2n. For n = 2 that gives slots 9
            // and 10.
            [global::System.Runtime.InteropServices.DispId(2)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The enum goes by value as a plain integer argument, so [In] only documents the
            // direction here and changes nothing in the marshaling.
            [global::System.Runtime.InteropServices.DispId(2)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Double properties carry an 8-byte IEEE value unchanged in both directions, with no
        /// managed-side range or unit check. This one uses slots 11 and 12.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        double InitialClearance
        {
            [global::System.Runtime.InteropServices.DispId(3)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(3)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This is a 32-bit signed integer passed as is in both directions. Its slots are 13 for
        /// get and 14 for set.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        int LengthCompRegister
        {
            [global::System.Runtime.InteropServices.DispId(4)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(4)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This is the second of the three string properties and follows the same BSTR
        /// allocate-and-free rules as Comment. It uses DispId 5 and slots 15 and 16.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        string ToolID
        {
            // The returned BSTR is freed by the marshaler once the managed string has been built.
            [global::System.Runtime.InteropServices.DispId(5)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(5)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This is the last string property, with DispId 6 and slots 17 and 18. Every other member
        /// passes either a value type or, for ShankGeometry, an interface pointer.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        string ToolMaterial
        {
            [global::System.Runtime.InteropServices.DispId(6)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(6)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// DispId 7 means an early-bound write calls slot 20 directly. A late-bound write instead
        /// becomes IDispatch::Invoke with DISPID 7 and DISPATCH_PROPERTYPUT, and the COM object
        /// routes it to the same setter.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        int ToolNumber
        {
            [global::System.Runtime.InteropServices.DispId(7)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(7)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// The three shift components, DispIds 8 to 10 and slots 21 to 26, are separate properties.
        /// Setting a full shift therefore takes three independent calls, and nothing here groups
        /// them, so another reader between those calls can see a partly updated set.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        double ToolShiftX
        {
            [global::System.Runtime.InteropServices.DispId(8)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(8)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This is the Y component, using slots 23 and 24. It is independent of the X and Z
        /// properties around it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        double ToolShiftY
        {
            [global::System.Runtime.InteropServices.DispId(9)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(9)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This is the Z component, using slots 25 and 26.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        double ToolShiftZ
        {
            [global::System.Runtime.InteropServices.DispId(10)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(10)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// DispIds 11 to 13 form another group of three doubles, read and written one component at
        /// a time. This property uses slots 27 and 28.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        double XTCLocation
        {
            [global::System.Runtime.InteropServices.DispId(11)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(11)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property uses slots 29 and 30.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        double YTCLocation
        {
            [global::System.Runtime.InteropServices.DispId(12)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(12)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property uses slots 31 and 32.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        double ZTCLocation
        {
            [global::System.Runtime.InteropServices.DispId(13)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(13)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// DispIds 14 to 16 share one enum type, so one value is set per axis. Each is passed as
        /// that enum's underlying integer. This property uses slots 33 and 34.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        EspritConstants.espToolChangeMovementType XTCMovement
        {
            [global::System.Runtime.InteropServices.DispId(14)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(14)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property uses slots 35 and 36. It carries the same enum type as its X and Z
        /// neighbours.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(15)]
        EspritConstants.espToolChangeMovementType YTCMovement
        {
            [global::System.Runtime.InteropServices.DispId(15)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(15)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property uses slots 37 and 38.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        EspritConstants.espToolChangeMovementType ZTCMovement
        {
            [global::System.Runtime.InteropServices.DispId(16)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(16)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// DispIds 17 to 19 are three independent doubles. No managed code relates, scales or
        /// checks them against each other. This property uses slots 39 and 40.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(17)]
        double ToolVectorX
        {
            [global::System.Runtime.InteropServices.DispId(17)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(17)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property uses slots 41 and 42.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(18)]
        double ToolVectorY
        {
            [global::System.Runtime.InteropServices.DispId(18)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(18)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property uses slots 43 and 44.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(19)]
        double ToolVectorZ
        {
            [global::System.Runtime.InteropServices.DispId(19)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(19)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property has DispId 20 and slots 45 and 46.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(20)]
        double HolderDiameter
        {
            [global::System.Runtime.InteropServices.DispId(20)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(20)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property has DispId 21 and slots 47 and 48.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(21)]
        double OverallLength
        {
            [global::System.Runtime.InteropServices.DispId(21)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(21)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This enum property has DispId 22 and slots 49 and 50. Its value goes across as the
        /// underlying integer with no validation here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(22)]
        EspritConstants.espToolMillShankType ShankType
        {
            [global::System.Runtime.InteropServices.DispId(22)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(22)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// DispIds 23 to 26 are four doubles that are each set on their own. Nothing in this
        /// interface enforces any relation among them. This property uses slots 51 and 52.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(23)]
        double ShankTopDiameter
        {
            [global::System.Runtime.InteropServices.DispId(23)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(23)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property uses slots 53 and 54.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(24)]
        double ShankDiameter
        {
            [global::System.Runtime.InteropServices.DispId(24)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(24)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property uses slots 55 and 56.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(25)]
        double ShankBottomLength
        {
            [global::System.Runtime.InteropServices.DispId(25)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(25)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This is a plain double like the others, with no conversion applied in either direction.
        /// It uses slots 57 and 58.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(26)]
        double ShankAngle
        {
            [global::System.Runtime.InteropServices.DispId(26)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(26)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property has DispId 27 and slots 59 and 60.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(27)]
        double ToolLength
        {
            [global::System.Runtime.InteropServices.DispId(27)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(27)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// The ten custom settings are doubles with consecutive DispIds, so CustomSettingN has
        /// DispId N+27 and occupies slots 2N+59 and 2N+60. For N = 1 that gives DispId 28 and slots
        /// 61 and 62.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(28)]
        double CustomSetting1
        {
            [global::System.Runtime.InteropServices.DispId(28)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(28)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// With N = 2, the rule gives DispId 29 and slots 63 and 64.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(29)]
        double CustomSetting2
        {
            [global::System.Runtime.InteropServices.DispId(29)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(29)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// With N = 3, the rule gives DispId 30 and slots 65 and 66.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(30)]
        double CustomSetting3
        {
            [global::System.Runtime.InteropServices.DispId(30)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(30)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// With N = 4, the rule gives DispId 31 and slots 67 and 68.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(31)]
        double CustomSetting4
        {
            [global::System.Runtime.InteropServices.DispId(31)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(31)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// With N = 5, the rule gives DispId 32 and slots 69 and 70.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(32)]
        double CustomSetting5
        {
            [global::System.Runtime.InteropServices.DispId(32)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(32)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// With N = 6, the rule gives DispId 33 and slots 71 and 72.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(33)]
        double CustomSetting6
        {
            [global::System.Runtime.InteropServices.DispId(33)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(33)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// With N = 7, the rule gives DispId 34 and slots 73 and 74.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(34)]
        double CustomSetting7
        {
            [global::System.Runtime.InteropServices.DispId(34)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(34)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// With N = 8, the rule gives DispId 35 and slots 75 and 76.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(35)]
        double CustomSetting8
        {
            [global::System.Runtime.InteropServices.DispId(35)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(35)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// With N = 9, the rule gives DispId 36 and slots 77 and 78.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(36)]
        double CustomSetting9
        {
            [global::System.Runtime.InteropServices.DispId(36)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(36)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// With N = 10, the rule gives DispId 37 and slots 79 and 80, the last of the custom block.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(37)]
        double CustomSetting10
        {
            [global::System.Runtime.InteropServices.DispId(37)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(37)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property has DispId 38 and slots 81 and 82.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(38)]
        double CuttingLength
        {
            [global::System.Runtime.InteropServices.DispId(38)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(38)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This is a 32-bit integer with DispId 39 and slots 83 and 84. The interface does not
        /// restrict zero or negative values, so any limit comes from the COM object's setter.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(39)]
        int NumberOfFlutes
        {
            [global::System.Runtime.InteropServices.DispId(39)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(39)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This double has DispId 40 and slots 85 and 86. It is stored separately from
        /// ThreadPerUnit, and no managed code derives one from the other.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(40)]
        double Pitch
        {
            [global::System.Runtime.InteropServices.DispId(40)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(40)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This double has DispId 41 and slots 87 and 88, and it is read and written on its own.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(41)]
        double ThreadPerUnit
        {
            [global::System.Runtime.InteropServices.DispId(41)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(41)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This property has DispId 42 and slots 89 and 90.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(42)]
        double ToolDiameter
        {
            [global::System.Runtime.InteropServices.DispId(42)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(42)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This enum property has DispId 43 and slots 91 and 92, passed as its integer value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(43)]
        EspritConstants.espSpindleDirection SpindleDirection
        {
            [global::System.Runtime.InteropServices.DispId(43)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(43)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This integer has DispId 44 and slots 93 and 94.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(44)]
        int TurretID
        {
            [global::System.Runtime.InteropServices.DispId(44)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(44)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This integer has DispId 45 and slots 95 and 96.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(45)]
        int StationID
        {
            [global::System.Runtime.InteropServices.DispId(45)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(45)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This enum property has DispId 46 and slots 97 and 98.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(46)]
        EspritConstants.espMillToolOrientation Orientation
        {
            [global::System.Runtime.InteropServices.DispId(46)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(46)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This is a plain 32-bit integer with DispId 47 and slots 99 and 100. No encoding is
        /// applied or checked on the managed side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(47)]
        int SimulationColor
        {
            [global::System.Runtime.InteropServices.DispId(47)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(47)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This enum property has DispId 48 and slots 101 and 102.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(48)]
        EspritConstants.espUnitType ToolUnit
        {
            [global::System.Runtime.InteropServices.DispId(48)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(48)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This enum property has DispId 49 and slots 103 and 104.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(49)]
        EspritConstants.espToolType ToolStyle
        {
            [global::System.Runtime.InteropServices.DispId(49)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(49)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This is the only object-valued property, with DispId 50 and slots 105 and 106. It
        /// carries an interface pointer rather than a value, so reads and writes share a live
        /// object instead of passing a copy.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(50)]
        IGeometry ShankGeometry
        {
            // The returned IGeometry pointer is wrapped in a runtime callable wrapper. That
            // wrapper holds a COM reference until it is released or collected, so repeated reads
            // can keep the underlying object alive.
            [global::System.Runtime.InteropServices.DispId(50)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter passes the argument as an IGeometry interface pointer. When the argument
            // is itself a COM wrapper, the same underlying object goes across rather than a copy.
            [global::System.Runtime.InteropServices.DispId(50)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This double has DispId 51 and slots 107 and 108.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(51)]
        double TaperAngle
        {
            [global::System.Runtime.InteropServices.DispId(51)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(51)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// This is the last member, with DispId 52 and slots 109 and 110. Any member added after it
        /// would take slot 111 onward and DispId 53, provided the COM object defines those.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(52)]
        double FluteLength
        {
            // Only this getter carries the FHidden flag, which hides it from type-library
            // browsers. It can still be called normally through the vtable or by DispId 52.
            [global::System.Runtime.InteropServices.DispId(52)]
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute((short)global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // This setter has no FHidden flag, so it stays visible in type-library browsers even
            // though its getter is hidden.
            [global::System.Runtime.InteropServices.DispId(52)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
    }
}
