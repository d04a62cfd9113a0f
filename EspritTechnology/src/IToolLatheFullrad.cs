/*
 * Declares a COM interop interface through which managed code reads and writes the settings held
 * by an unmanaged tool object. The settings are named for holder, insert, compensation and
 * tool-change data. Each of the 64 properties is a get/set pair bound to a dispatch ID from 1 to
 * 64, and both accessors of a pair share that ID. No managed code runs here: every accessor is an
 * InternalCall stub, so the runtime forwards the call to the COM object that was cast to this
 * interface. Strings cross the boundary as BSTRs, while doubles, ints and enum values pass by
 * value.
 */
namespace EspritTechnology
{
    using System.Runtime.InteropServices;

    /// <summary>
    ///    IToolLatheFullrad Interface
    /// </summary>
    [ComImport,
    Guid("A4605949-1C9F-488F-8270-78ADDE8F501B"),
    TypeLibType((short)4288)]
    public interface IToolLatheFullrad
    {
        /// <summary>
        ///    Comment Property
        /// </summary>
        [DispId(1)]
        string Comment
        {
            // The native side allocates the returned BSTR; the interop marshaler copies it into a
            // managed string and frees the native buffer, so the caller owns nothing unmanaged
            // afterwards.
            [DispId(1)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The marshaler builds a temporary BSTR from the value for the length of the call. A
            // null string arrives as a null BSTR, while an empty string arrives as a zero-length
            // BSTR, so the COM object can tell the two apart.
            [DispId(1)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    Coolant Property
        /// </summary>
        [DispId(2)]
        EspritConstants.espCoolantType Coolant
        {
            // Enum results are marshaled as plain integers. A number with no named member in the
            // enum still comes back as that enum type without any error being raised.
            [DispId(2)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The managed side does not check the enum value before sending it, so an integer cast
            // to the enum type reaches the COM object unchanged.
            [DispId(2)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    CustomSetting1 Property
        /// </summary>
        [DispId(3)]
        double CustomSetting1
        {
            // The getter and setter share dispatch ID 3. A late-bound caller picks reading or
            // writing through the invoke flags, not through a separate ID.
            [DispId(3)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // A double crosses the boundary by value as an 8-byte floating-point number, so no
            // conversion or rounding happens in transit.
            [DispId(3)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    CustomSetting2 Property
        /// </summary>
        [DispId(4)]
        double CustomSetting2
        {
            // The interface has no InterfaceType attribute, so it is treated as dual. Early-bound
            // calls use vtable slots in declaration order, so moving any member shifts every later
            // slot.
            [DispId(4)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // A failed HRESULT from the COM object is turned into a managed exception, because no
            // member uses PreserveSig. The property set call then throws rather than returning a
            // status.
            [DispId(4)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    CustomSetting3 Property
        /// </summary>
        [DispId(5)]
        double CustomSetting3
        {
            // The getters for the ten numbered custom settings at dispatch IDs 3 to 12 have the
            // same shape. Only the dispatch ID and the vtable position tell them apart.
            [DispId(5)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // [In] marks the value as flowing only into the COM object. Nothing is copied back to
            // the caller after the call.
            [DispId(5)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    CustomSetting4 Property
        /// </summary>
        [DispId(6)]
        double CustomSetting4
        {
            // A dispatch ID must match the one the type library gives this property. Changing the
            // number breaks late-bound access even if the name stays the same.
            [DispId(6)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Writes go straight to the COM object with no managed caching. A later read returns
            // whatever the object stored, which need not be the value sent.
            [DispId(6)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    CustomSetting5 Property
        /// </summary>
        [DispId(7)]
        double CustomSetting5
        {
            // Every property here is read and written separately, with no batch or transaction. A
            // group of related settings changes one call at a time.
            [DispId(7)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Setting this value has no managed side effects. Any effect on other properties
            // depends only on the COM object.
            [DispId(7)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    CustomSetting6 Property
        /// </summary>
        [DispId(8)]
        double CustomSetting6
        {
            // The eighth accessor slot holds the getter for the double tied to dispatch ID 8.
            [DispId(8)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter takes the value as an input-only double under the same dispatch ID 8.
            [DispId(8)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    CustomSetting7 Property
        /// </summary>
        [DispId(9)]
        double CustomSetting7
        {
            // The getter returns a fresh copy each call, because a double is a value type.
            [DispId(9)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The interface places no range limit on the value. NaN or infinity passes through
            // as-is.
            [DispId(9)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    CustomSetting8 Property
        /// </summary>
        [DispId(10)]
        double CustomSetting8
        {
            // Read and write use dispatch ID 10, which keeps its place in the 1 to 64 sequence.
            [DispId(10)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Its input direction and value marshaling are the same as the other double setters.
            [DispId(10)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    CustomSetting9 Property
        /// </summary>
        [DispId(11)]
        double CustomSetting9
        {
            // The getter at dispatch ID 11 follows the same pattern as its siblings.
            [DispId(11)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Only the COM object judges whether the written value makes sense.
            [DispId(11)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    CustomSetting10 Property
        /// </summary>
        [DispId(12)]
        double CustomSetting10
        {
            // This pair is the last of the numbered custom doubles. Dispatch ID 12 ends that run
            // before the integer register property.
            [DispId(12)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // If the value is rejected, the failure HRESULT surfaces as an exception at this call.
            [DispId(12)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    EdgeShiftRegister Property
        /// </summary>
        [DispId(13)]
        int EdgeShiftRegister
        {
            // An int maps to a 32-bit signed integer on the COM side, so values range from
            // int.MinValue to int.MaxValue with no widening.
            [DispId(13)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Negative or zero register numbers are not blocked here, because the stub passes the
            // int through unchecked.
            [DispId(13)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderBoringBarType Property
        /// </summary>
        [DispId(14)]
        EspritConstants.espHolderBoringBarTypes HolderBoringBarType
        {
            // The holder boring-bar type comes back as its enum's integer, unvalidated, like every
            // enum getter here.
            [DispId(14)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Casting any integer to this enum type compiles and is sent as-is.
            [DispId(14)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderClampStyle Property
        /// </summary>
        [DispId(15)]
        EspritConstants.espHolderClampStyles HolderClampStyle
        {
            // Dispatch ID 15 serves both directions of the clamp-style value.
            [DispId(15)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The enum value passes by value with the [In] direction, as with the other enum
            // setters.
            [DispId(15)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderClearanceAngle Property
        /// </summary>
        [DispId(16)]
        EspritConstants.espHolderClearanceAngles HolderClearanceAngle
        {
            // The clearance-angle setting is typed as an enum, not as a double, so only the enum's
            // integer codes travel across.
            [DispId(16)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // A numeric angle cannot be written here directly. It must be expressed as a member or
            // cast of the enum type.
            [DispId(16)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderComment Property
        /// </summary>
        [DispId(17)]
        string HolderComment
        {
            // The returned holder comment BSTR is copied into a managed string and freed by the
            // marshaler.
            [DispId(17)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // A null value and an empty string marshal differently, as with the other string
            // setters, and the COM object sees the difference.
            [DispId(17)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderDimensionA Property
        /// </summary>
        [DispId(18)]
        double HolderDimensionA
        {
            // The six lettered holder dimensions A to F take dispatch IDs 18 to 23 in letter
            // order.
            [DispId(18)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Holder dimension values go in unchecked. Zero or negative values reach the COM
            // object unchanged.
            [DispId(18)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderDimensionB Property
        /// </summary>
        [DispId(19)]
        double HolderDimensionB
        {
            // Dimension B keeps the same marshaling as A: a by-value 8-byte double.
            [DispId(19)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Each holder dimension is written separately, so related dimensions can differ
            // between calls.
            [DispId(19)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderDimensionC Property
        /// </summary>
        [DispId(20)]
        double HolderDimensionC
        {
            // Dispatch ID 20 identifies dimension C for both reading and writing.
            [DispId(20)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The interface does not check dimension C against any other property.
            [DispId(20)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderDimensionD Property
        /// </summary>
        [DispId(21)]
        double HolderDimensionD
        {
            // Dimension D follows, at dispatch ID 21.
            [DispId(21)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Its value is input-only. Nothing comes back from the setter.
            [DispId(21)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderDimensionE Property
        /// </summary>
        [DispId(22)]
        double HolderDimensionE
        {
            // Dimension E reads through dispatch ID 22.
            [DispId(22)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The same shared ID 22 selects this write when the caller uses late binding.
            [DispId(22)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderDimensionF Property
        /// </summary>
        [DispId(23)]
        double HolderDimensionF
        {
            // Dimension F, at dispatch ID 23, closes the lettered run.
            [DispId(23)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // This is the last lettered dimension setter. The next slot moves to the holder-hand
            // enum.
            [DispId(23)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderHand Property
        /// </summary>
        [DispId(24)]
        EspritConstants.espHolderHand HolderHand
        {
            // The holder hand is an enum and comes back as an unchecked integer code.
            [DispId(24)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The enum value is sent without validation on the managed side.
            [DispId(24)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderID Property
        /// </summary>
        [DispId(25)]
        string HolderID
        {
            // The holder identifier string is marshaled as a BSTR and copied to managed memory on
            // return.
            [DispId(25)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // A zero-length identifier and a null identifier are different inputs to the COM
            // object.
            [DispId(25)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderLeadAngle Property
        /// </summary>
        [DispId(26)]
        double HolderLeadAngle
        {
            // The lead angle is a plain double, unlike the enum-typed clearance and side relief
            // angles.
            [DispId(26)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The angle value passes unchanged, so whatever unit the COM object expects must
            // already be applied.
            [DispId(26)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderShankDiameter Property
        /// </summary>
        [DispId(27)]
        double HolderShankDiameter
        {
            // The shank diameter is a by-value double read at dispatch ID 27.
            [DispId(27)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The interface does not stop zero or negative diameters.
            [DispId(27)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderStyle Property
        /// </summary>
        [DispId(28)]
        EspritConstants.espHolderStyle HolderStyle
        {
            // The holder style enum returns as its integer code.
            [DispId(28)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Writes of the holder style use dispatch ID 28, shared with the getter.
            [DispId(28)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    HolderType Property
        /// </summary>
        [DispId(29)]
        EspritConstants.espHolderType HolderType
        {
            // The holder type at dispatch ID 29 is a separate enum from the holder style at 28, so
            // the two are set independently.
            [DispId(29)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Setting the type does not touch the style from managed code.
            [DispId(29)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    InsertComment Property
        /// </summary>
        [DispId(30)]
        string InsertComment
        {
            // The insert comment is a BSTR that the marshaler frees after copying it into a
            // managed string.
            [DispId(30)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The string goes in as a temporary BSTR that lives only for the call.
            [DispId(30)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    InsertCrossSectionType Property
        /// </summary>
        [DispId(31)]
        EspritConstants.espInsertCrossSectionTypes InsertCrossSectionType
        {
            // The insert cross-section type is returned as an enum integer code.
            [DispId(31)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Unchecked enum input reaches the COM object as its integer.
            [DispId(31)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    InsertEdgeLength Property
        /// </summary>
        [DispId(32)]
        double InsertEdgeLength
        {
            // The insert edge length is a by-value double.
            [DispId(32)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // No range check is made on the edge length in managed code.
            [DispId(32)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    InsertID Property
        /// </summary>
        [DispId(33)]
        string InsertID
        {
            // The insert identifier is a string property marshaled as a BSTR.
            [DispId(33)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Null and empty values are passed through as distinct BSTR states.
            [DispId(33)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    InsertShape Property
        /// </summary>
        [DispId(34)]
        EspritConstants.espInsertShape InsertShape
        {
            // The insert shape comes back as an enum, whose integer code the COM object chose.
            [DispId(34)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Changing the shape is a single call and updates no other insert property on the
            // managed side.
            [DispId(34)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    InsertThickness Property
        /// </summary>
        [DispId(35)]
        double InsertThickness
        {
            // The insert thickness is a by-value double at dispatch ID 35.
            [DispId(35)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The thickness is sent as-is, with no validation in this interface.
            [DispId(35)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    InsertTolerance Property
        /// </summary>
        [DispId(36)]
        EspritConstants.espInsertToleranceType InsertTolerance
        {
            // The insert tolerance is typed as an enum rather than a number, so only that enum's
            // codes cross over.
            [DispId(36)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The enum value is written at dispatch ID 36.
            [DispId(36)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    InsertType Property
        /// </summary>
        [DispId(37)]
        EspritConstants.espInsertType InsertType
        {
            // The insert type enum is read through dispatch ID 37.
            [DispId(37)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The managed side does not check the code being written.
            [DispId(37)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    LatheToolOrientation Property
        /// </summary>
        [DispId(38)]
        EspritConstants.espLatheToolOrientation LatheToolOrientation
        {
            // The orientation is stored as an enum, separate from the numeric angle at dispatch ID
            // 39.
            [DispId(38)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Setting the enum orientation does not change the numeric orientation angle from
            // managed code. The two are separate calls.
            [DispId(38)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    LatheToolOrientationAngle Property
        /// </summary>
        [DispId(39)]
        double LatheToolOrientationAngle
        {
            // The orientation angle is a plain double, read independently of the orientation enum.
            [DispId(39)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The double angle goes across unchanged.
            [DispId(39)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    LengthCompRegister Property
        /// </summary>
        [DispId(40)]
        int LengthCompRegister
        {
            // The length compensation register is a 32-bit signed int, like the edge shift
            // register.
            [DispId(40)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The register number passes by value with no bounds check.
            [DispId(40)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ReliefAngle Property
        /// </summary>
        [DispId(41)]
        double ReliefAngle
        {
            // The relief angle is a numeric double, unlike the enum-typed side relief angle.
            [DispId(41)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The value goes across as an 8-byte double.
            [DispId(41)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    SideReliefAngle Property
        /// </summary>
        [DispId(42)]
        EspritConstants.espSideReliefAngles SideReliefAngle
        {
            // The side relief angle returns an enum code, not a number of degrees.
            [DispId(42)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // An angle must be given as one of this enum's values or a cast to it.
            [DispId(42)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    SimulationColor Property
        /// </summary>
        [DispId(43)]
        int SimulationColor
        {
            // The simulation colour is a 32-bit int whose encoding is set by the COM object, not
            // by this interface.
            [DispId(43)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Any int value is accepted at the boundary.
            [DispId(43)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    SpindleDirection Property
        /// </summary>
        [DispId(44)]
        EspritConstants.espSpindleDirection SpindleDirection
        {
            // The spindle direction is an enum, read as its integer code.
            [DispId(44)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The direction value is sent unvalidated at dispatch ID 44.
            [DispId(44)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    StationID Property
        /// </summary>
        [DispId(45)]
        int StationID
        {
            // The station identifier is a 32-bit int.
            [DispId(45)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Zero and negative station numbers pass through unchecked.
            [DispId(45)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolAngle Property
        /// </summary>
        [DispId(46)]
        double ToolAngle
        {
            // The tool angle is a by-value double at dispatch ID 46.
            [DispId(46)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The interface does not relate the tool angle to the orientation angle.
            [DispId(46)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolDiameter Property
        /// </summary>
        [DispId(47)]
        double ToolDiameter
        {
            // The tool diameter is a double read through dispatch ID 47.
            [DispId(47)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // A zero or negative diameter is not rejected here.
            [DispId(47)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolID Property
        /// </summary>
        [DispId(48)]
        string ToolID
        {
            // The tool identifier BSTR is copied into a managed string, and its native memory is
            // freed.
            [DispId(48)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The identifier string is marshaled in as a temporary BSTR.
            [DispId(48)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolMaterial Property
        /// </summary>
        [DispId(49)]
        string ToolMaterial
        {
            // The tool material is free text marshaled as a BSTR, not an enum, so any string can
            // be stored.
            [DispId(49)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Null and empty material strings reach the COM object differently.
            [DispId(49)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolNoseCompensation Property
        /// </summary>
        [DispId(50)]
        EspritConstants.espInsertToolCompensation ToolNoseCompensation
        {
            // Nose compensation uses an enum type named for insert compensation, and it is read as
            // an integer code.
            [DispId(50)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The compensation mode value is written unchecked.
            [DispId(50)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolNoseRadius Property
        /// </summary>
        [DispId(51)]
        double ToolNoseRadius
        {
            // The nose radius is a by-value double at dispatch ID 51.
            [DispId(51)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // No managed check ties the radius to any insert dimension.
            [DispId(51)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolNumber Property
        /// </summary>
        [DispId(52)]
        int ToolNumber
        {
            // The tool number is a 32-bit signed int.
            [DispId(52)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Duplicate or negative tool numbers are not detected by this interface.
            [DispId(52)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolShiftX Property
        /// </summary>
        [DispId(53)]
        double ToolShiftX
        {
            // The three shift values X, Y and Z take dispatch IDs 53 to 55 in axis order.
            [DispId(53)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Each axis shift is written by its own call, so the three values are not updated
            // together.
            [DispId(53)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolShiftY Property
        /// </summary>
        [DispId(54)]
        double ToolShiftY
        {
            // The Y shift, at dispatch ID 54, is read independently of X and Z.
            [DispId(54)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The Y shift is sent as a by-value double.
            [DispId(54)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolShiftZ Property
        /// </summary>
        [DispId(55)]
        double ToolShiftZ
        {
            // The Z shift completes the axis triple at dispatch ID 55.
            [DispId(55)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // As with X and Y, there is no range check on this value.
            [DispId(55)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolStyle Property
        /// </summary>
        [DispId(56)]
        EspritConstants.espToolType ToolStyle
        {
            // The tool style returns a code from the enum named for tool type.
            [DispId(56)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The tool style enum value is written without validation.
            [DispId(56)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ToolUnit Property
        /// </summary>
        [DispId(57)]
        EspritConstants.espUnitType ToolUnit
        {
            // The unit is an enum. The interface itself converts no other property when the unit
            // changes.
            [DispId(57)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Changing the unit is one call and rewrites no doubles on the managed side.
            [DispId(57)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    TurretID Property
        /// </summary>
        [DispId(58)]
        int TurretID
        {
            // The turret identifier is a 32-bit int.
            [DispId(58)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The turret number passes through unchecked.
            [DispId(58)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    XTCLocation Property
        /// </summary>
        [DispId(59)]
        double XTCLocation
        {
            // The tool-change locations X, Y and Z take dispatch IDs 59 to 61, and each pairs with
            // a movement setting at 62 to 64.
            [DispId(59)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The X location is written by itself as a double.
            [DispId(59)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    YTCLocation Property
        /// </summary>
        [DispId(60)]
        double YTCLocation
        {
            // The Y location is read at dispatch ID 60.
            [DispId(60)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The Y location is sent as a by-value double.
            [DispId(60)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ZTCLocation Property
        /// </summary>
        [DispId(61)]
        double ZTCLocation
        {
            // The Z location, at dispatch ID 61, ends the location triple.
            [DispId(61)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The Z location is written independently of X and Y.
            [DispId(61)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    XTCMovement Property
        /// </summary>
        [DispId(62)]
        EspritConstants.espToolChangeMovementType XTCMovement
        {
            // All three movement properties share one enum type, so the same codes apply to each
            // axis.
            [DispId(62)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The X movement code is sent unchecked.
            [DispId(62)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    YTCMovement Property
        /// </summary>
        [DispId(63)]
        EspritConstants.espToolChangeMovementType YTCMovement
        {
            // The Y movement is read as an enum integer at dispatch ID 63.
            [DispId(63)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The Y movement is written with the [In] direction, like every setter here.
            [DispId(63)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }


        /// <summary>
        ///    ZTCMovement Property
        /// </summary>
        [DispId(64)]
        EspritConstants.espToolChangeMovementType ZTCMovement
        {
            // The Z movement holds dispatch ID 64, the highest ID and last vtable slot. A new
            // member appended after it would not shift existing slots.
            [DispId(64)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The Z movement code goes across unvalidated, as with the other enum setters.
            [DispId(64)]
            [param: In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
    }
}
