/*
 * Lets the add-in create, read and edit host machining technologies and tools from managed code.
 * TechnologyUtilityClass is the creatable entry point: CreateTechnology returns an ITechnology,
 * which the caller casts to one of the specific technology or tool interfaces to reach that kind's
 * settings. Item, Count and AddClCode work on the generic parameter list. The runtime supplies
 * every body and forwards it to the host, so nothing here keeps state of its own. Handlers attach
 * to the utility's events through the event interface, whose add and remove calls the runtime
 * routes to the event provider that interface names.
 */
#pragma warning disable 1591

namespace EspritTechnology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EspritConstants;

    // Declarations of this type library that only the add-in uses and that were not written out:
    // the members of ITechnology it calls, the coclass interfaces of the technologies, parameters
    // and tools it names, TechnologyUtility with its class (the add-in creates one with New), and
    // the event interface with the events the add-in handles, two of which (OnBeforeCalculation,
    // Action) the source interface _ITechnologyUtilityEvents does not list.
    // TypeOfCut is a VARIANT: the forms set it to the caption "Climb" or "Conventional".

    public partial interface ITechnology
    {
        /// <summary>
        /// Count pairs with the 1-based Item: for a technology holding 3 parameters, a loop calls
        /// Item(1), Item(2) and Item(3) and stops at Item(Count). Item's DispId is 0x41, not 0, so
        /// it is no default member, and C# code must call Item(...) by name rather than index the
        /// object.
        /// </summary>
        [DispId(64)]
        int Count { [DispId(64), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Index is a 1-based number or a parameter name.
        /// </summary>
        [DispId(0x41), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Parameter Item([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// Adds a parameter with that ClCode, of that code type, and captioned Name.
        /// </summary>
        [DispId(0x42), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddClCode([In] int ClCode, [In] espTechnologyCodeType CodeType, [In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// TechnologyType is read-only here, and a caller can branch on it before casting to one of
        /// the specific technology interfaces below. A cast to an interface the host object does
        /// not implement runs a QueryInterface that fails with InvalidCastException.
        /// </summary>
        [DispId(67)]
        espTechnologyType TechnologyType { [DispId(67), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Name, OperationName and ToolID cross as BSTRs. Each setter takes its value [In] only, so
        /// the host never hands a changed string back through the argument.
        /// </summary>
        [DispId(68)]
        string Name { [DispId(68), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(68), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(69)]
        string OperationName { [DispId(69), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(69), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// ToolID is plain text with its own DispId, 70. Nothing in this declaration ties it to a
        /// Tool object, so keeping the two consistent falls to the caller and the host.
        /// </summary>
        [DispId(70)]
        string ToolID { [DispId(70), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(70), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// None of the specific technology interfaces below redeclares CustomSetting2. A reference
        /// typed as, say, TechMillPocket2 still reaches it, because C# resolves the name to this
        /// ITechnology member.
        /// </summary>
        [DispId(71)]
        double CustomSetting2 { [DispId(71), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(71), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Technology declares no members and no CoClass, so it cannot be created with new. It is the
    /// common base of every specific technology interface below, and a cast to Technology asks the
    /// host object for this Guid.
    /// </summary>
    [ComImport, Guid("CD4C0B39-1EAB-4B28-9E17-A937DECE1934")]
    public interface Technology : ITechnology
    {
    }

    /// <summary>
    /// Parameter is the interface type of the objects ITechnology.Item returns. It adds nothing to
    /// IParameter, so every parameter member comes from IParameter.
    /// </summary>
    [ComImport, Guid("BC3D30D9-F9A8-48E4-A413-3482D9C08677")]
    public interface Parameter : IParameter
    {
    }

    /// <summary>
    /// 2-axis pocketing.
    /// </summary>
    [ComImport, Guid("9CE091CC-9446-4E05-8EB0-945A38BA2326"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface TechMillPocket2 : Technology
    {
        /// <summary>
        /// Members of this dual interface are called early-bound through vtable slots taken from
        /// its own declarations in written order, after the IDispatch slots, not through their
        /// DispIds. Inserting, removing or reordering a declaration shifts every later slot, while
        /// the DispId only matters for late-bound calls.
        /// </summary>
        [DispId(257)]
        string Comment { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Int members such as CutterCompNC take whole numbers only. A computed double like 2.9
        /// needs an explicit cast, and (int)2.9 stores 2 because C# truncates toward zero.
        /// </summary>
        [DispId(258)]
        int CutterCompNC { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(259)]
        int FinishCutterCompNC { [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// Written order here is both alphabetical and ascending by DispId, 257 to 263 and then 267
        /// to 272. The interfaces below do not all keep that agreement, so each block's order has
        /// to be checked on its own.
        /// </summary>
        [DispId(260)]
        int FinishOffsetRegisterNC { [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(261)]
        int FinishOffsetRegisterValue { [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(262)]
        int OffsetRegisterNC { [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(263)]
        int OffsetRegisterValue { [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// DispIds 264 to 266 are unused on this interface. On TechLatheMillPocket2 the same
        /// numbers are HeadID, SpindleID and TurretID, which are not declared here.
        /// </summary>
        [DispId(267)]
        int SpindleSpeedRPM { [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// SpindleSpeedRPM and SpindleSpeedSPM are separate members with their own ids, 267 and
        /// 268. Setting one through this interface writes only that DispId, and any coupling
        /// between the two is up to the host.
        /// </summary>
        [DispId(268)]
        int SpindleSpeedSPM { [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// XYFeedratePM and XYFeedratePT are doubles, so fractional values pass through as given,
        /// unlike the int spindle members just above.
        /// </summary>
        [DispId(269)]
        double XYFeedratePM { [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(270)]
        double XYFeedratePT { [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// The Z pair, 271 and 272, mirrors the XY pair, 269 and 270, in type and access. Each
        /// getter and setter of a property shares one DispId, so reading back reaches the member
        /// just written.
        /// </summary>
        [DispId(271)]
        double ZFeedratePM { [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(272)]
        double ZFeedratePT { [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// 2-axis rest machining.
    /// </summary>
    [ComImport, Guid("4E3CC4F2-EE30-44C0-8264-B9F4FA1BA1AE"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface TechMill2DRestMaterial : Technology
    {
        /// <summary>
        /// Written order here is alphabetical, so DispIds run 257, 273, 274, 267, 268, 275, 276 and
        /// then 269 to 272. The vtable follows this written order, not the ids, so a new member has
        /// to go where the host's layout puts it, not wherever its id would sort.
        /// </summary>
        [DispId(257)]
        string Comment { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// MaximumFeedratePM and MaximumFeedratePT, 273 and 274, are doubles. They are not declared
        /// on TechMillPocket2, TechLatheMillPocket2 or either 3D rough interface, so setting them
        /// needs a reference typed as an interface that declares them.
        /// </summary>
        [DispId(273)]
        double MaximumFeedratePM { [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(274)]
        double MaximumFeedratePT { [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// The spindle speed ids 267 and 268 are the same as on TechMillPocket2. Here alphabetical
        /// order places them between the maximum feed pair and TypeOfCut.
        /// </summary>
        [DispId(267)]
        int SpindleSpeedRPM { [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(268)]
        int SpindleSpeedSPM { [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// Read back as object, the getter returns whatever boxed value the host holds. Test it
        /// with is or as before use, since a direct (string) cast of a non-string throws
        /// InvalidCastException.
        /// </summary>
        [DispId(275)]
        object TypeOfCut { [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// UseFeedSpeedKB is a bool at 276 here but at 259 on TechMill3DRough. The same name cannot
        /// be assumed to share an id across interfaces.
        /// </summary>
        [DispId(276)]
        bool UseFeedSpeedKB { [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// The feed block comes after 276 in written order while its ids restart at 269. For
        /// early-bound calls only its position in that order counts.
        /// </summary>
        [DispId(269)]
        double XYFeedratePM { [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(270)]
        double XYFeedratePT { [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(271)]
        double ZFeedratePM { [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(272)]
        double ZFeedratePT { [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Wrapped pocketing.
    /// </summary>
    [ComImport, Guid("854E57EE-DFD4-40E0-800D-D4537F92EEB2"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface TechMillWrapPocket : Technology
    {
        /// <summary>
        /// Comment keeps DispId 257 here as on every technology interface in this block. DispIds
        /// are scoped to one interface, so that agreement is a property of these declarations, not
        /// a rule the next member can rely on.
        /// </summary>
        [DispId(257)]
        string Comment { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(258)]
        int CutterCompNC { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// CylindricalInterpolation, 278, is a bool declared only here and on TechMillWrapContour.
        /// TechLatheMillWrapFacePocket declares PolarInterpolation at 277 instead.
        /// </summary>
        [DispId(278)]
        bool CylindricalInterpolation { [DispId(278), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(278), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(273)]
        double MaximumFeedratePM { [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(274)]
        double MaximumFeedratePT { [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// Only OffsetRegisterValue is declared here, at the same id 263 as on TechMillPocket2.
        /// There is no OffsetRegisterNC or any of the Finish… members that TechMillPocket2 has.
        /// </summary>
        [DispId(263)]
        int OffsetRegisterValue { [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// OffsetToolRadius, 281, is a bool shared only with TechMillWrapFacePocket. It follows
        /// OffsetRegisterValue in written order although their ids are far apart.
        /// </summary>
        [DispId(281)]
        bool OffsetToolRadius { [DispId(281), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(281), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(267)]
        int SpindleSpeedRPM { [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(268)]
        int SpindleSpeedSPM { [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// Tolerance, 279, is a double declared only here and on TechMillWrapContour. It is written
        /// before TypeOfCut by alphabetical order even though its id is higher.
        /// </summary>
        [DispId(279)]
        double Tolerance { [DispId(279), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(279), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(275)]
        object TypeOfCut { [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// TypeOfWork is typed with the espWrapDiameterSide enum, so it marshals as the enum's
        /// underlying integer. A cast integer that names no enum member still compiles and is
        /// passed on unchecked by this declaration.
        /// </summary>
        [DispId(282)]
        espWrapDiameterSide TypeOfWork { [DispId(282), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(282), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(276)]
        bool UseFeedSpeedKB { [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// WorkingDiameter, 280, is a double declared only here and on TechMillWrapContour. A value
        /// such as 50.8 passes through unchanged.
        /// </summary>
        [DispId(280)]
        double WorkingDiameter { [DispId(280), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(280), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// The XY and Z feed members keep the ids 269 to 272 they have on TechMillPocket2.
        /// Alphabetical order puts them last here.
        /// </summary>
        [DispId(269)]
        double XYFeedratePM { [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(270)]
        double XYFeedratePT { [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(271)]
        double ZFeedratePM { [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(272)]
        double ZFeedratePT { [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Wrapped contouring.
    /// </summary>
    [ComImport, Guid("45701CE7-9FCB-44EA-9F3B-2412FCE974E9"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface TechMillWrapContour : Technology
    {
        /// <summary>
        /// TechMillWrapContour declares the same members as TechMillWrapPocket, at the same ids,
        /// except OffsetRegisterValue, OffsetToolRadius and TypeOfWork. Code that touches only the
        /// shared members works against either interface once the cast target is changed.
        /// </summary>
        [DispId(257)]
        string Comment { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// CutterCompNC is an int here as on every interface that declares it. A negative value
        /// compiles and is handed to the host unchanged, since no range check is made in these
        /// declarations.
        /// </summary>
        [DispId(258)]
        int CutterCompNC { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// CylindricalInterpolation keeps id 278 as on TechMillWrapPocket. Because
        /// OffsetRegisterValue and OffsetToolRadius are not declared here, the members after this
        /// one sit in earlier vtable slots than on that interface.
        /// </summary>
        [DispId(278)]
        bool CylindricalInterpolation { [DispId(278), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(278), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(273)]
        double MaximumFeedratePM { [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(274)]
        double MaximumFeedratePT { [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(267)]
        int SpindleSpeedRPM { [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(268)]
        int SpindleSpeedSPM { [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// Tolerance is written before TypeOfCut by alphabetical order even though its id, 279, is
        /// above TypeOfCut's 275.
        /// </summary>
        [DispId(279)]
        double Tolerance { [DispId(279), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(279), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(275)]
        object TypeOfCut { [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(276)]
        bool UseFeedSpeedKB { [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// WorkingDiameter is a double. The same 50.8 given to an int member such as
        /// SpindleSpeedRPM would need a cast, and the cast would drop it to 50.
        /// </summary>
        [DispId(280)]
        double WorkingDiameter { [DispId(280), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(280), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(269)]
        double XYFeedratePM { [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(270)]
        double XYFeedratePT { [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(271)]
        double ZFeedratePM { [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(272)]
        double ZFeedratePT { [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Rotary face pocketing.
    /// </summary>
    [ComImport, Guid("65F6E704-4823-4D2C-B22C-6647AD7F5E6F"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface TechMillWrapFacePocket : Technology
    {
        /// <summary>
        /// TechMillWrapFacePocket shares the ids of TechMillWrapPocket for every member it
        /// declares. It has no CylindricalInterpolation, Tolerance, TypeOfWork or WorkingDiameter,
        /// so a reference of this type cannot reach those four.
        /// </summary>
        [DispId(257)]
        string Comment { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(258)]
        int CutterCompNC { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(273)]
        double MaximumFeedratePM { [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(274)]
        double MaximumFeedratePT { [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// OffsetRegisterValue, 263, and OffsetToolRadius, 281, are the offset members here. There
        /// is no OffsetRegisterNC or Finish… member as on the 2-axis pocketing interfaces.
        /// </summary>
        [DispId(263)]
        int OffsetRegisterValue { [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// On these COM interface members a bool marshals by default as a VARIANT_BOOL, so true and
        /// false reach the host in its own boolean form without any conversion in caller code.
        /// </summary>
        [DispId(281)]
        bool OffsetToolRadius { [DispId(281), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(281), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(267)]
        int SpindleSpeedRPM { [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(268)]
        int SpindleSpeedSPM { [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// TypeOfCut keeps id 275 and object type as on the rest machining and wrap interfaces. The
        /// same checks before casting apply when reading it.
        /// </summary>
        [DispId(275)]
        object TypeOfCut { [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// UseFeedSpeedKB is 276 here, matching the other 2-axis and wrap interfaces rather than
        /// the 3D rough ones.
        /// </summary>
        [DispId(276)]
        bool UseFeedSpeedKB { [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(269)]
        double XYFeedratePM { [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(270)]
        double XYFeedratePT { [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(271)]
        double ZFeedratePM { [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(272)]
        double ZFeedratePT { [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Mill-turn 2-axis pocketing.
    /// </summary>
    [ComImport, Guid("A2887AF1-A426-4317-853B-732325AD1CBB"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface TechLatheMillPocket2 : Technology
    {
        /// <summary>
        /// TechLatheMillPocket2 declares every member of TechMillPocket2 at the same id and adds
        /// HeadID, SpindleID and TurretID at 264 to 266, the ids TechMillPocket2 leaves unused.
        /// Alphabetical order puts HeadID after the Finish… members, so its vtable layout departs
        /// from TechMillPocket2 from that point on.
        /// </summary>
        [DispId(257)]
        string Comment { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(258)]
        int CutterCompNC { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(259)]
        int FinishCutterCompNC { [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(260)]
        int FinishOffsetRegisterNC { [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(261)]
        int FinishOffsetRegisterValue { [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// HeadID, SpindleID and TurretID are ints with no range check in these declarations. A
        /// value the host does not know is still passed to it unchanged.
        /// </summary>
        [DispId(264)]
        int HeadID { [DispId(264), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(264), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(262)]
        int OffsetRegisterNC { [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(263)]
        int OffsetRegisterValue { [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// SpindleID, 265, is separate from the spindle speed pair written after it at 267 and 268.
        /// Setting the speed does not select the spindle.
        /// </summary>
        [DispId(265)]
        int SpindleID { [DispId(265), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(265), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(267)]
        int SpindleSpeedRPM { [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(268)]
        int SpindleSpeedSPM { [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// TurretID, 266, sits between SpindleSpeedSPM and the feeds by alphabetical order. Its
        /// slot is therefore later than its id alone would suggest.
        /// </summary>
        [DispId(266)]
        int TurretID { [DispId(266), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(266), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(269)]
        double XYFeedratePM { [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(270)]
        double XYFeedratePT { [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(271)]
        double ZFeedratePM { [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(272)]
        double ZFeedratePT { [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Mill-turn rest machining.
    /// </summary>
    [ComImport, Guid("C6816AE7-251C-4878-A8BD-5D40560A2F19"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface TechLatheMillRestMaterial : Technology
    {
        /// <summary>
        /// TechLatheMillRestMaterial declares the same eleven members as TechMill2DRestMaterial, in
        /// the same order and at the same ids. Unlike the other mill-turn interfaces here, it has
        /// no HeadID, SpindleID or TurretID.
        /// </summary>
        [DispId(257)]
        string Comment { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(273)]
        double MaximumFeedratePM { [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(273), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(274)]
        double MaximumFeedratePT { [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(274), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(267)]
        int SpindleSpeedRPM { [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(268)]
        int SpindleSpeedSPM { [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// TypeOfCut is an object at 275, as on TechMill2DRestMaterial. Code reading it from either
        /// rest interface can share one type check.
        /// </summary>
        [DispId(275)]
        object TypeOfCut { [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(275), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(276)]
        bool UseFeedSpeedKB { [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(276), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(269)]
        double XYFeedratePM { [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(270)]
        double XYFeedratePT { [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(271)]
        double ZFeedratePM { [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(272)]
        double ZFeedratePT { [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Mill-turn rotary face pocketing.
    /// </summary>
    [ComImport, Guid("7DCC7F5F-CB6E-4C58-8DCB-583840FBB05C"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface TechLatheMillWrapFacePocket : Technology
    {
        /// <summary>
        /// TechLatheMillWrapFacePocket declares the members of TechLatheMillPocket2 at the same ids
        /// plus PolarInterpolation, 277. It has none of the MaximumFeedrate, OffsetToolRadius,
        /// TypeOfCut or UseFeedSpeedKB members that TechMillWrapFacePocket has, so code moving
        /// between the two face-pocket interfaces cannot carry those settings.
        /// </summary>
        [DispId(257)]
        string Comment { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(258)]
        int CutterCompNC { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(259)]
        int FinishCutterCompNC { [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(260)]
        int FinishOffsetRegisterNC { [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(261)]
        int FinishOffsetRegisterValue { [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(264)]
        int HeadID { [DispId(264), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(264), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(262)]
        int OffsetRegisterNC { [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(263)]
        int OffsetRegisterValue { [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// PolarInterpolation is a bool written between OffsetRegisterValue and SpindleID by
        /// alphabetical order. From here on every member sits one vtable slot later than on
        /// TechLatheMillPocket2.
        /// </summary>
        [DispId(277)]
        bool PolarInterpolation { [DispId(277), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(277), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(265)]
        int SpindleID { [DispId(265), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(265), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(267)]
        int SpindleSpeedRPM { [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(268)]
        int SpindleSpeedSPM { [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// TurretID keeps 266 and HeadID keeps 264 here, the same as on TechLatheMillPocket2, while
        /// TechLatheMill3DRough numbers them differently.
        /// </summary>
        [DispId(266)]
        int TurretID { [DispId(266), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(266), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(269)]
        double XYFeedratePM { [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(270)]
        double XYFeedratePT { [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(271)]
        double ZFeedratePM { [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(272)]
        double ZFeedratePT { [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// 3-axis roughing.
    /// </summary>
    [ComImport, Guid("7562E843-2201-4443-B862-8C3AA8787410"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface TechMill3DRough : Technology
    {
        /// <summary>
        /// Unlike the interfaces above, members here are written in ascending DispId order, 257 to
        /// 269, not alphabetically, and the ids are numbered afresh. For example, 258 is TypeOfCut
        /// here but CutterCompNC on TechMillPocket2.
        /// </summary>
        [DispId(257)]
        string Comment { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// TypeOfCut is the second member declared here. Code ported from TechMill2DRestMaterial
        /// must keep the name, not the id 275.
        /// </summary>
        [DispId(258)]
        object TypeOfCut { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(259)]
        bool UseFeedSpeedKB { [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// The feed ids are 260 to 263 here rather than 269 to 272, and 269 is StepOver. A DispId
        /// copied from another interface would bind a different member in a late-bound call.
        /// </summary>
        [DispId(260)]
        double XYFeedratePM { [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(261)]
        double XYFeedratePT { [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(262)]
        double ZFeedratePM { [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(263)]
        double ZFeedratePT { [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// Spindle speeds are 264 and 265 here. On TechLatheMillPocket2 those same ids are HeadID
        /// and SpindleID.
        /// </summary>
        [DispId(264)]
        int SpindleSpeedRPM { [DispId(264), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(264), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(265)]
        int SpindleSpeedSPM { [DispId(265), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(265), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// TopZLimit and BottomZLimit are doubles with independent setters. No ordering between
        /// them is checked in these declarations, so setting them as 0 and 10 passes both values
        /// through as given.
        /// </summary>
        [DispId(266)]
        double TopZLimit { [DispId(266), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(266), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(267)]
        double BottomZLimit { [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// IncrementalDepth, 268, and StepOver, 269, are doubles passed through as given. Any check
        /// of them against the Z limits happens in the host, if at all.
        /// </summary>
        [DispId(268)]
        double IncrementalDepth { [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(269)]
        double StepOver { [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Mill-turn 3-axis roughing.
    /// </summary>
    [ComImport, Guid("713BE727-A2D8-4B27-84B6-71A6D6B7E131"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface TechLatheMill3DRough : Technology
    {
        /// <summary>
        /// TechLatheMill3DRough repeats TechMill3DRough member for member at the same ids and
        /// appends HeadID, SpindleID and TurretID at 270 to 272. Its first thirteen vtable slots
        /// therefore follow that interface's order.
        /// </summary>
        [DispId(257)]
        string Comment { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(258)]
        object TypeOfCut { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(259)]
        bool UseFeedSpeedKB { [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(260)]
        double XYFeedratePM { [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(260), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(261)]
        double XYFeedratePT { [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(261), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(262)]
        double ZFeedratePM { [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(262), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(263)]
        double ZFeedratePT { [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(263), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(264)]
        int SpindleSpeedRPM { [DispId(264), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(264), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(265)]
        int SpindleSpeedSPM { [DispId(265), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(265), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(266)]
        double TopZLimit { [DispId(266), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(266), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(267)]
        double BottomZLimit { [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(267), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(268)]
        double IncrementalDepth { [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(268), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(269)]
        double StepOver { [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(269), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// HeadID is 270 here but 264 on TechLatheMillPocket2 and TechLatheMillWrapFacePocket,
        /// where 270 is XYFeedratePT. Each head, spindle and turret id must be taken from the
        /// interface being declared.
        /// </summary>
        [DispId(270)]
        int HeadID { [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(270), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(271)]
        int SpindleID { [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(271), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(272)]
        int TurretID { [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Tool is the common base of the tool interfaces below. Like Technology, it adds nothing to
    /// its I-interface and has no CoClass, so it cannot be created with new.
    /// </summary>
    [ComImport, Guid("CEBCFC53-F992-4CD6-946F-C2E6ED9FEC91")]
    public interface Tool : ITool
    {
    }

    /// <summary>
    /// End mill.
    /// </summary>
    [ComImport, Guid("D3A7B900-C8F1-438E-B2D7-45768C7450BD"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ToolMillEndMill : Tool
    {
        /// <summary>
        /// ToolDiameter, 257, and NumberOfFlutes, 258, have the same ids and written order on all
        /// three tool interfaces. Only the cast target changes between them.
        /// </summary>
        [DispId(257)]
        double ToolDiameter { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// NumberOfFlutes is an int. A flute count of 0 or less compiles and is handed to the host
        /// unchanged.
        /// </summary>
        [DispId(258)]
        int NumberOfFlutes { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Ball mill.
    /// </summary>
    [ComImport, Guid("0DC59ACE-C658-4B01-BB1A-EABA0EEB8873"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ToolMillBallMill : Tool
    {
        /// <summary>
        /// The ball mill declares the same two members at the same ids as ToolMillEndMill, with no
        /// radius member of its own.
        /// </summary>
        [DispId(257)]
        double ToolDiameter { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(258)]
        int NumberOfFlutes { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Bull-nose mill: ToolRadius is its corner radius.
    /// </summary>
    [ComImport, Guid("965CB502-12B5-4683-8335-FEBABA0DE648"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ToolMillBullNose : Tool
    {
        /// <summary>
        /// The first two members match the other tool interfaces, so their slots line up with
        /// ToolMillEndMill. ToolRadius is added last.
        /// </summary>
        [DispId(257)]
        double ToolDiameter { [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(257), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(258)]
        int NumberOfFlutes { [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(258), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// ToolRadius, 259, is a double set independently of ToolDiameter. With a diameter of 10.0,
        /// a radius of 2.0 or of 6.0 is stored as given, since no limit against half the diameter
        /// is applied here.
        /// </summary>
        [DispId(259)]
        double ToolRadius { [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(259), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Operation arrives typed only as object over IDispatch, so a handler casts it to the interop
    /// interface it expects or uses late binding. Override is passed in and out by reference, so
    /// the value the handler leaves in it goes back to the caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ITechnologyUtilityEvents_OnBeforeCalculationEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object Operation, [In, Out] ref bool Override);

    /// <summary>
    /// Technology arrives as object over IDispatch. Casting it to ITechnology runs a QueryInterface
    /// on the host object and throws InvalidCastException if that interface is not supported.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ITechnologyUtilityEvents_ActionEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object Technology);

    /// <summary>
    /// ComEventInterface names the source interface and the provider type, and the runtime routes
    /// adding or removing a handler on any event below to that provider, which connects a sink to
    /// the host's connection point. ComVisible(false) keeps the interface out of any exported type
    /// library.
    /// </summary>
    [ComEventInterface(typeof(_ITechnologyUtilityEvents), typeof(_ITechnologyUtilityEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false), Guid("5D3F0B8E-7C1A-4E2B-9A46-0B7E2C9F1D34")]
    public interface _ITechnologyUtilityEvents_Event
    {
        event _ITechnologyUtilityEvents_OnEditEventHandler OnEdit;
        event _ITechnologyUtilityEvents_OnShutdownEventHandler OnShutdown;
        event _ITechnologyUtilityEvents_OnBeforeRebuildEventHandler OnBeforeRebuild;
        /// <summary>
        /// These four events use the handler types of _ITechnologyUtilityEvents. Each is matched by
        /// an extern event of the same name and type on TechnologyUtilityClass, so a handler added
        /// through either the class or this interface reaches the same provider.
        /// </summary>
        event _ITechnologyUtilityEvents_OnInitializeCompleteEventHandler OnInitializeComplete;
        /// <summary>
        /// Raised before an operation's tool path is calculated; a handler that does the
        /// calculation itself sets Override.
        /// </summary>
        event _ITechnologyUtilityEvents_OnBeforeCalculationEventHandler OnBeforeCalculation;
        /// <summary>
        /// Action and OnBeforeCalculation use the two delegates declared just above. A handler
        /// attached with += on a TechnologyUtility reference becomes a call on the provider.
        /// </summary>
        event _ITechnologyUtilityEvents_ActionEventHandler Action;
    }

    /// <summary>
    /// CoClass lets new TechnologyUtility() compile to creating TechnologyUtilityClass through its
    /// Guid. The object it gives implements both ITechnologyUtility and the event interface, so one
    /// reference serves both for calls and for attaching handlers.
    /// </summary>
    [ComImport, Guid("32C8660C-E4B5-4FCF-92A8-1CBCA50B3641"), CoClass(typeof(TechnologyUtilityClass))]
    public interface TechnologyUtility : ITechnologyUtility, _ITechnologyUtilityEvents_Event
    {
    }

    /// <summary>
    /// ComSourceInterfaces lists the source interface by full type name, each entry ended by a null
    /// and the list by a second null. ClassInterface None gives the class no generated class
    /// interface, so its members are reached through the interfaces it implements.
    /// </summary>
    [ComImport, Guid("42621211-C3D3-4C6F-AF6D-AC4DDBFC6B07"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("EspritTechnology._ITechnologyUtilityEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class TechnologyUtilityClass : ITechnologyUtility, TechnologyUtility, _ITechnologyUtilityEvents_Event
    {
        /// <summary>
        /// CreateTechnology returns the new technology as ITechnology. To set kind-specific members
        /// the caller casts it to the matching interface, such as TechMillPocket2, and a cast to an
        /// interface the object does not implement throws InvalidCastException.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern ITechnology CreateTechnology([In] EspritConstants.espTechnologyType TechType, [In] EspritConstants.espUnitType Unit);
        /// <summary>
        /// hwnd is a window handle narrowed to int, so a 64-bit handle must fit in 32 bits;
        /// IntPtr.ToInt32 throws OverflowException otherwise. top, left and ClCodeToOpen are
        /// optional VARIANTs that C# fills with Type.Missing when they are omitted.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int Edit([In, MarshalAs(UnmanagedType.Interface)] ITechnology Technology, [In] int hwnd, [In] EspritConstants.espTechEditType TechEditType, [In] bool DisableReadOnly, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ClCodeToOpen);
        /// <summary>
        /// Icon returns an OLE picture as stdole.IPictureDisp for a technology type. IsDirty and
        /// size are passed straight to the host, and turning the picture into a .NET image is left
        /// to the caller.
        /// </summary>
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern stdole.IPictureDisp Icon([In] EspritConstants.espTechnologyType TechType, [In] bool IsDirty, [In] int size);
        /// <summary>
        /// Shutdown and the Fire… calls return nothing. A failing HRESULT from the host surfaces
        /// only as a COMException thrown by the runtime.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Shutdown([In] int ResultCode);
        /// <summary>
        /// pIDispatch is any object, marshalled as an IDispatch pointer. A managed object is handed
        /// over through a COM callable wrapper.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void FireTechnologyDefaults([In, MarshalAs(UnmanagedType.IDispatch)] object pIDispatch);
        /// <summary>
        /// TechnologyTypeFromToolType and ToolTypeFromTechnologyType are separate host calls
        /// mapping between the two enums. A round trip is only as exact as the host's mapping.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern EspritConstants.espTechnologyType TechnologyTypeFromToolType([In] EspritConstants.espToolType ToolType);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern EspritConstants.espToolType ToolTypeFromTechnologyType([In] EspritConstants.espTechnologyType TechType);
        /// <summary>
        /// TechPageShowIcons and TechPageShowCustomTab read and write host-held bools directly,
        /// with no copy kept on the managed side.
        /// </summary>
        [DispId(9)]
        public virtual extern bool TechPageShowIcons { [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(10)]
        public virtual extern bool TechPageShowCustomTab { [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// Technology is a ref SAFEARRAY of IDispatch elements typed ITechnology, so the caller
        /// passes an Array variable, for example one from Array.CreateInstance(typeof(ITechnology),
        /// n). Because the argument is ref, the host may replace the array on return; File names
        /// the file written.
        /// </summary>
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SaveProcess([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(ITechnology))] ref Array Technology, [In, MarshalAs(UnmanagedType.BStr)] string File);
        /// <summary>
        /// OpenProcess returns the file's technologies as an Array of ITechnology elements. A
        /// caller iterates it and casts each element to a specific interface, as with
        /// CreateTechnology.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(ITechnology))]
        public virtual extern Array OpenProcess([In, MarshalAs(UnmanagedType.BStr)] string File);
        /// <summary>
        /// IsTool takes only a technology type, so it can be asked before any technology object
        /// exists.
        /// </summary>
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsTool([In] EspritConstants.espTechnologyType TechType);
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RegisterContextMenus([In, MarshalAs(UnmanagedType.IDispatch)] object pMenus);
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void FireTechnologyDefaultCaptions([In, MarshalAs(UnmanagedType.IDispatch)] object pIDispatch);
        /// <summary>
        /// IsToolValid takes the tool and the operation technology as ITechnology references plus
        /// the int ToolIDClCode. The bool result comes straight from the host.
        /// </summary>
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsToolValid([In, MarshalAs(UnmanagedType.Interface)] ITechnology pToolTechnology, [MarshalAs(UnmanagedType.Interface), In] ITechnology pTechnology, [In] int ToolIDClCode);
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern EspritConstants.espMachiningType TechnologyTypeToMachineType([In] EspritConstants.espTechnologyType eTechnologyType);
        /// <summary>
        /// AllToBasicTechnologyType passes bToRoot on to the host, which picks which reduction of
        /// the type to return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x13)]
        public virtual extern EspritConstants.espTechnologyType AllToBasicTechnologyType([In] EspritConstants.espTechnologyType eTechnologyType, [In] bool bToRoot);
        /// <summary>
        /// CurrentEditTechnology is readable and writable. The reference is held by the host, and
        /// assigning null marshals as a null interface pointer.
        /// </summary>
        [DispId(20)]
        public virtual extern ITechnology CurrentEditTechnology { [DispId(20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; [DispId(20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: MarshalAs(UnmanagedType.Interface)] [param: In] set; }
        /// <summary>
        /// ToolTechnology is an optional VARIANT, so omitting it in C# passes Type.Missing rather
        /// than null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x15)]
        public virtual extern bool IsToolValidForOperation([In] EspritConstants.espTechnologyType TechType, [In] EspritConstants.espToolType ToolType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ToolTechnology);
        /// <summary>
        /// SaveProcessToString takes the same ref array as SaveProcess but returns a BSTR instead
        /// of writing a file. OpenProcessFromString takes such a string and returns the same array
        /// shape as OpenProcess.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x16)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SaveProcessToString([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(ITechnology))] ref Array Technology);
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(ITechnology))]
        public virtual extern Array OpenProcessFromString([In, MarshalAs(UnmanagedType.BStr)] string ProcessString);
        /// <summary>
        /// GetNameValuePair returns a SAFEARRAY of VT_RECORD elements marshalled as NameValuePair
        /// structs for one ClCode of a technology. Read the elements between GetLowerBound(0) and
        /// GetUpperBound(0), since the bounds come from the host's array.
        /// </summary>
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(NameValuePair))]
        public virtual extern Array GetNameValuePair([In, MarshalAs(UnmanagedType.Interface)] ITechnology pTechnology, [In] int ClCode);
        /// <summary>
        /// ModeVal selects the depth variation, while TotalDepth, MinDeph and FirstDeph are
        /// doubles. The pass count comes back as an int computed by the host.
        /// </summary>
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int ComputeThreadPassNumberFromStartDepth([In] EspritConstants.espThreadDepthVariation ModeVal, [In] double TotalDepth, [In] double MinDeph, [In] double FirstDeph);
        /// <summary>
        /// This call swaps FirstDeph for NumberOfPasses and returns a double, using the same
        /// ModeVal, TotalDepth and MinDeph as the call above.
        /// </summary>
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double ComputeThreadStartDepthFromPassNumber([In] EspritConstants.espThreadDepthVariation ModeVal, [In] double TotalDepth, [In] double MinDeph, [In] int NumberOfPasses);
        /// <summary>
        /// GetDrillChamferDepth takes a tool technology and a diameter and returns the host's
        /// double. Nothing is cached here, so each call goes to the host.
        /// </summary>
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetDrillChamferDepth([In, MarshalAs(UnmanagedType.Interface)] ITechnology pToolTechnology, [In] double Diameter);
        /// <summary>
        /// IsEnumeration takes an espTechnologyCodeType, the same type AddClCode takes, so a code
        /// type can be checked here before it is used for a new parameter.
        /// </summary>
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsEnumeration([In] EspritConstants.espTechnologyCodeType codeType);
        /// <summary>
        /// Each event is extern with runtime-supplied add and remove. += and -= go through the
        /// provider named on _ITechnologyUtilityEvents_Event, which connects or disconnects a sink
        /// on the host's connection point.
        /// </summary>
        [method: MethodImpl(MethodImplOptions.InternalCall)] public virtual extern event _ITechnologyUtilityEvents_OnEditEventHandler OnEdit;
        [method: MethodImpl(MethodImplOptions.InternalCall)] public virtual extern event _ITechnologyUtilityEvents_OnShutdownEventHandler OnShutdown;
        [method: MethodImpl(MethodImplOptions.InternalCall)] public virtual extern event _ITechnologyUtilityEvents_OnBeforeRebuildEventHandler OnBeforeRebuild;
        [method: MethodImpl(MethodImplOptions.InternalCall)] public virtual extern event _ITechnologyUtilityEvents_OnInitializeCompleteEventHandler OnInitializeComplete;
        /// <summary>
        /// When a handler sets Override, the changed bool stays in the ref argument and is returned
        /// to the host through the sink after the handler returns.
        /// </summary>
        [method: MethodImpl(MethodImplOptions.InternalCall)] public virtual extern event _ITechnologyUtilityEvents_OnBeforeCalculationEventHandler OnBeforeCalculation;
        [method: MethodImpl(MethodImplOptions.InternalCall)] public virtual extern event _ITechnologyUtilityEvents_ActionEventHandler Action;
    }
}
