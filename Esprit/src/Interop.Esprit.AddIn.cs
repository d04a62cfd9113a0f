#pragma warning disable 1591

namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EspritConstants;

    // Members of this type library that only the add-in uses and that the I-interfaces were written out without (their properties, counts and items), added to each I-interface and to the classes that implement it.
    // Objects of other type libraries (the technology utility, tools, menus, add-in, solid bodies) are passed as IDispatch.

    public partial interface IDualApplication
    {
        /// <summary>
        /// Read-only Document of the application. ApplicationClass.Document reuses DispId 40512.
        /// ISolids.Count also uses 40512, and there is no clash because a dispatch ID only has
        /// meaning within its own interface.
        /// </summary>
        [DispId(40512)]
        Document Document { [DispId(40512), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Typed as object, so the caller gets a runtime callable wrapper with no compile-time
        /// type. It has to be cast to the right interface or called late-bound, and a cast to an
        /// interface the object does not support throws InvalidCastException.
        /// </summary>
        [DispId(40513)]
        object AddIn { [DispId(40513), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Menus is also typed as object, so nothing here checks its type at compile time. Every
        /// use depends on a cast or on late binding.
        /// </summary>
        [DispId(40514)]
        object Menus { [DispId(40514), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-only string. A COM BSTR is turned into a new managed string on every get, so each
        /// read is a separate interop call.
        /// </summary>
        [DispId(40515)]
        string TempDir { [DispId(40515), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns the ToolBars collection. Its Count and object-indexed Item are declared on
        /// IToolBars further down, and each ToolBar in turn holds ToolBarControl items.
        /// </summary>
        [DispId(40516)]
        ToolBars ToolBars { [DispId(40516), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Entry point to the project manager. From there, IProjectManager exposes PMTabs and a
        /// settable Visible flag.
        /// </summary>
        [DispId(40517)]
        ProjectManager ProjectManager { [DispId(40517), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// The only read-write member of this interface. The getter and setter both carry DispId
        /// 40518, so a late-bound caller sees them as one property with a get and a put.
        /// </summary>
        [DispId(40518)]
        bool CommandProcessingState { [DispId(40518), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(40518), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IDualDocument
    {
        /// <summary>
        /// Back-reference from the document to its Application. Together with Application.Document,
        /// code can walk between the two objects in either direction.
        /// </summary>
        [DispId(43072)]
        Application Application { [DispId(43072), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns Group, a collection whose Count and GraphicObject indexer are declared on
        /// IGroup.
        /// </summary>
        [DispId(43073)]
        Group Group { [DispId(43073), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns the collection whose int indexer yields GraphicObject values. Use its Count as
        /// the loop bound when iterating it.
        /// </summary>
        [DispId(43074)]
        GraphicsCollection GraphicsCollection { [DispId(43074), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns the Operations collection. Its Operation indexer and settable BatchMode are
        /// declared on IOperations.
        /// </summary>
        [DispId(43075)]
        Operations Operations { [DispId(43075), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// SelectionSets has an indexer typed object rather than int. The key therefore crosses as
        /// a VARIANT, and the COM side decides which kinds of key it accepts.
        /// </summary>
        [DispId(43076)]
        SelectionSets SelectionSets { [DispId(43076), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns the Layers collection, which is also indexed by object. ActiveLayer, further
        /// down, reads or sets one Layer of the document.
        /// </summary>
        [DispId(43077)]
        Layers Layers { [DispId(43077), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns the Planes collection, object-indexed like Layers. ActivePlane takes or returns
        /// a single Plane wrapper.
        /// </summary>
        [DispId(43078)]
        Planes Planes { [DispId(43078), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns FeatureChains, indexed by int. Each FeatureChain exposes Add, Area, Depth and
        /// the other chain members declared below.
        /// </summary>
        [DispId(43079)]
        FeatureChains FeatureChains { [DispId(43079), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns FeatureSets, indexed by int. Each FeatureSet is itself a collection of
        /// GraphicObject items with its own Count.
        /// </summary>
        [DispId(43080)]
        FeatureSets FeatureSets { [DispId(43080), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Unlike its neighbours, this property is typed with the interface name ISegments rather
        /// than a coclass name. Callers reach its Count and Segment-typed indexer through it.
        /// </summary>
        [DispId(43081)]
        ISegments Segments { [DispId(43081), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns the Points collection. Each PointClass element adds read-write X, Y and Z to the
        /// shared graphic-object members.
        /// </summary>
        [DispId(43082)]
        Points Points { [DispId(43082), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns the Solids collection. Each Solid hands its SolidBody back as an untyped object.
        /// </summary>
        [DispId(43083)]
        Solids Solids { [DispId(43083), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns Simulation, a collection of SimulationSolid items, each with a read-only Name
        /// and a settable Tolerance.
        /// </summary>
        [DispId(43084)]
        Simulation Simulation { [DispId(43084), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Tools is typed object. It has to be cast to its own library's interface before its
        /// members can be called early-bound.
        /// </summary>
        [DispId(43085)]
        object Tools { [DispId(43085), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// TechnologyUtility, like Tools, is typed object. It must be cast or called late-bound.
        /// </summary>
        [DispId(43086)]
        object TechnologyUtility { [DispId(43086), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-only enum from EspritConstants. The value arrives as the integer the COM object
        /// reports, with no range check, so a number outside the enum's named members still arrives
        /// as an espUnitType.
        /// </summary>
        [DispId(43087)]
        espUnitType SystemUnit { [DispId(43087), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns the lathe setup. Its Heads and Spindles properties lead to their Count and, for
        /// spindles, to an indexer.
        /// </summary>
        [DispId(43088)]
        LatheMachineSetup LatheMachineSetup { [DispId(43088), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns the mill setup, which exposes six read-only Axis1 doubles.
        /// </summary>
        [DispId(43089)]
        MillMachineSetup MillMachineSetup { [DispId(43089), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer. The setter passes the assigned wrapper's interface pointer back to the
        /// COM object, so the value should be a Layer obtained from this object model.
        /// </summary>
        [DispId(43090)]
        Layer ActiveLayer { [DispId(43090), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(43090), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write Plane. The getter and setter share DispId 43091, which
        /// DocumentClass.ActivePlane repeats.
        /// </summary>
        [DispId(43091)]
        Plane ActivePlane { [DispId(43091), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(43091), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write SelectionSet. The object-typed indexer on SelectionSets can supply the value
        /// to assign.
        /// </summary>
        [DispId(43092)]
        SelectionSet ActiveSelectionSet { [DispId(43092), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(43092), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IGraphicObject
    {
        /// <summary>
        /// The five shared graphic-object members start here at DispIds 32640 to 32644, and most
        /// ...Class element types repeat all five. The enum value reports which kind of element an
        /// item is.
        /// </summary>
        [DispId(32640)]
        espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-only int with DispId 32641. No managed check is applied, so the value is exactly
        /// what the COM object returns.
        /// </summary>
        [DispId(32641)]
        int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write bool. A .NET bool on a COM interface is marshalled as VARIANT_BOOL by
        /// default, so true crosses as -1 and false as 0.
        /// </summary>
        [DispId(32642)]
        bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-only Key string on DispId 32643. FeatureChain and IOperation also declare a Key,
        /// and OperationClass uses IOperation's 41473 instead of this number.
        /// </summary>
        [DispId(32643)]
        string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer. Assigning a Layer calls the COM setter with that wrapper's interface
        /// pointer, and reading it returns a new wrapper for the current layer.
        /// </summary>
        [DispId(32644)]
        Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IPoint
    {
        /// <summary>
        /// The point's coordinates are plain read-write doubles. Each get or set is its own interop
        /// call, so reading X, Y and Z costs three round trips.
        /// </summary>
        [DispId(36096)]
        double X { [DispId(36096), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(36096), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Y uses the next dispatch ID, 36097, and follows the same pattern as X.
        /// </summary>
        [DispId(36097)]
        double Y { [DispId(36097), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(36097), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Z is on DispId 36098. PointClass repeats all three IDs after its five graphic-object
        /// members.
        /// </summary>
        [DispId(36098)]
        double Z { [DispId(36098), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(36098), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IPlane
    {
        /// <summary>
        /// The plane's Name is read-write, unlike SimulationSolid.Name and Spindle.Name, which only
        /// have getters.
        /// </summary>
        [DispId(44544)]
        string Name { [DispId(44544), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44544), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write bool, marshalled as VARIANT_BOOL like the other bool properties in this file.
        /// </summary>
        [DispId(44545)]
        bool IsView { [DispId(44545), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44545), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// The first of twelve read-write doubles on DispIds 44546 to 44557. PlaneClass repeats
        /// these in the same order.
        /// </summary>
        [DispId(44546)]
        double X { [DispId(44546), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44546), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Each of the twelve doubles is set by a separate call. When code changes several of them,
        /// the COM object receives the new values one at a time rather than as one update.
        /// </summary>
        [DispId(44547)]
        double Y { [DispId(44547), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44547), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Z completes the first three doubles, X, Y and Z, on consecutive DispIds 44546 to 44548.
        /// </summary>
        [DispId(44548)]
        double Z { [DispId(44548), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44548), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Ux starts a run of nine doubles: the letters U, V and W, each with x, y and z
        /// components, on DispIds 44549 to 44557.
        /// </summary>
        [DispId(44549)]
        double Ux { [DispId(44549), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44549), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Nothing in these declarations keeps the U, V and W components at unit length or at right
        /// angles to each other. Any such rule is enforced by the COM object, not here.
        /// </summary>
        [DispId(44550)]
        double Uy { [DispId(44550), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44550), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Uz is the last U component, on DispId 44551.
        /// </summary>
        [DispId(44551)]
        double Uz { [DispId(44551), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44551), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Vx begins the V components at DispId 44552.
        /// </summary>
        [DispId(44552)]
        double Vx { [DispId(44552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Vy is on DispId 44553, which PlaneClass.Vy repeats.
        /// </summary>
        [DispId(44553)]
        double Vy { [DispId(44553), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44553), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Vz is the last V component, on DispId 44554.
        /// </summary>
        [DispId(44554)]
        double Vz { [DispId(44554), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44554), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Wx begins the W components at DispId 44555.
        /// </summary>
        [DispId(44555)]
        double Wx { [DispId(44555), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44555), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Wy is on DispId 44556.
        /// </summary>
        [DispId(44556)]
        double Wy { [DispId(44556), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44556), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Wz is the last plane member. IArc also has a Wz, but there it is read-only and on DispId
        /// 32778.
        /// </summary>
        [DispId(44557)]
        double Wz { [DispId(44557), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44557), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface ISegment
    {
        /// <summary>
        /// The segment's two endpoints are six read-write doubles on DispIds 41472 to 41477.
        /// IOperation uses the same numbers for its members, which is allowed because dispatch IDs
        /// are scoped to one interface.
        /// </summary>
        [DispId(41472)]
        double XStart { [DispId(41472), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41472), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Each setter is its own call, so when an endpoint is moved coordinate by coordinate, the
        /// COM object receives the values one at a time.
        /// </summary>
        [DispId(41473)]
        double YStart { [DispId(41473), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41473), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// ZStart is on DispId 41474 and completes the start point.
        /// </summary>
        [DispId(41474)]
        double ZStart { [DispId(41474), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41474), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// XEnd begins the end point, on DispId 41475.
        /// </summary>
        [DispId(41475)]
        double XEnd { [DispId(41475), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41475), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// YEnd is on DispId 41476.
        /// </summary>
        [DispId(41476)]
        double YEnd { [DispId(41476), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41476), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// ZEnd is on DispId 41477 and completes the end point.
        /// </summary>
        [DispId(41477)]
        double ZEnd { [DispId(41477), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41477), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// The colour is an unsigned 32-bit value marshalled as COM unsigned long. Values above
        /// int.MaxValue therefore pass through without becoming negative.
        /// </summary>
        [DispId(41478)]
        uint Color { [DispId(41478), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41478), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IArc
    {
        /// <summary>
        /// Every IArc member is read-only. CenterPoint returns a Point wrapper, and that Point's
        /// own X, Y and Z are settable.
        /// </summary>
        [DispId(32768)]
        Point CenterPoint { [DispId(32768), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Direction is reported as espClockDirection from EspritConstants, without any range
        /// check.
        /// </summary>
        [DispId(32769)]
        espClockDirection Direction { [DispId(32769), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Radius is a read-only double taken straight from the COM object.
        /// </summary>
        [DispId(32770)]
        double Radius { [DispId(32770), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// StartAngle and EndAngle are separate getters, so reading both costs two interop round
        /// trips.
        /// </summary>
        [DispId(32771)]
        double StartAngle { [DispId(32771), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// EndAngle is on DispId 32772, next to StartAngle.
        /// </summary>
        [DispId(32772)]
        double EndAngle { [DispId(32772), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Nothing here computes Length from Radius and the angles. The value is whatever the COM
        /// object returns.
        /// </summary>
        [DispId(32773)]
        double Length { [DispId(32773), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// The arc's direction components start here: Ux, Uy, Vx, Vy and Wz, five read-only doubles
        /// on DispIds 32774 to 32778, fewer than IPlane's nine.
        /// </summary>
        [DispId(32774)]
        double Ux { [DispId(32774), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Uy is on DispId 32775.
        /// </summary>
        [DispId(32775)]
        double Uy { [DispId(32775), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Vx is on DispId 32776.
        /// </summary>
        [DispId(32776)]
        double Vx { [DispId(32776), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Vy is on DispId 32777.
        /// </summary>
        [DispId(32777)]
        double Vy { [DispId(32777), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Wz is the only W component the arc exposes.
        /// </summary>
        [DispId(32778)]
        double Wz { [DispId(32778), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IFeature
    {
        /// <summary>
        /// Read-write Name on DispId 33792. DraftConicFeatureClass, FeaturePtopClass and
        /// RuledFeatureClass repeat this number for their own Name.
        /// </summary>
        [DispId(33792)]
        string Name { [DispId(33792), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(33792), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IFeatureSet
    {
        /// <summary>
        /// The set's Name is read-write, and FeatureSetClass repeats DispId 37888.
        /// </summary>
        [DispId(37888)]
        string Name { [DispId(37888), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37888), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Number of items in the set. Use it as the bound when walking the indexer below.
        /// </summary>
        [DispId(37889)]
        int Count { [DispId(37889), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// DispId 0 makes this the default member, so a late-bound set(i) calls it. IndexerName
        /// keeps the compiled property named Item, the name COM clients and other .NET languages
        /// see.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        GraphicObject this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IFreeFormFeature
    {
        /// <summary>
        /// Read-write Name on DispId 30656.
        /// </summary>
        [DispId(30656)]
        string Name { [DispId(30656), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(30656), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Count of the elements that Item returns.
        /// </summary>
        [DispId(30657)]
        int Count { [DispId(30657), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Item is a plain method on DispId 30658, not a DispId 0 indexer. It is called as Item(i),
        /// is not the default member, and returns a type from the EspritFeatures library.
        /// </summary>
        [DispId(30658), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        EspritFeatures.ComFreeFormFeatureElement Item(int Index);
        /// <summary>
        /// Read-only WorkCoordinate. Its Plane is read as an ESPPLANE.
        /// </summary>
        [DispId(30659)]
        WorkCoordinate WorkCoordinate { [DispId(30659), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface FeatureChain
    {
        /// <summary>
        /// The chain's members use DispIds 37952 to 37968, which FeatureChainClass repeats member
        /// for member.
        /// </summary>
        [DispId(37952)]
        string Name { [DispId(37952), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37952), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-only Key string on DispId 37953.
        /// </summary>
        [DispId(37953)]
        string Key { [DispId(37953), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Count of elements on DispId 37954. It bounds the indexer below.
        /// </summary>
        [DispId(37954)]
        int Count { [DispId(37954), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default Item indexer on DispId 0, returning GraphicObject by int, as on IFeatureSet and
        /// IGroup.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        GraphicObject this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Element is marshalled as IDispatch, so whatever is passed must expose IDispatch. A
        /// wrapper from this object model hands over its COM pointer, while a managed object goes
        /// through a COM callable wrapper.
        /// </summary>
        [DispId(37956), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Add([MarshalAs(UnmanagedType.IDispatch)] object Element);
        /// <summary>
        /// Read-only Area double, computed by the COM object.
        /// </summary>
        [DispId(37957)]
        double Area { [DispId(37957), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write colour as uint, the same representation ISegment.Color uses.
        /// </summary>
        [DispId(37958)]
        uint Color { [DispId(37958), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37958), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// CutSide is a read-write espOffsetSide enum. The value is passed as its integer without
        /// checking.
        /// </summary>
        [DispId(37959)]
        espOffsetSide CutSide { [DispId(37959), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37959), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// MaterialRemoval is a read-write espMaterialRemoval enum.
        /// </summary>
        [DispId(37960)]
        espMaterialRemoval MaterialRemoval { [DispId(37960), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37960), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Depth and DraftAngle are read-write doubles. Each set is a separate call.
        /// </summary>
        [DispId(37961)]
        double Depth { [DispId(37961), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37961), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(37962)]
        double DraftAngle { [DispId(37962), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37962), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// MaxZ and MinZ have getters only, so the COM object alone decides their values.
        /// </summary>
        [DispId(37963)]
        double MaxZ { [DispId(37963), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// MinZ is on DispId 37964, paired with MaxZ.
        /// </summary>
        [DispId(37964)]
        double MinZ { [DispId(37964), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Type is a read-write espFeatureType. Code that switches on it should expect values
        /// outside the enum's named members too.
        /// </summary>
        [DispId(37965)]
        espFeatureType Type { [DispId(37965), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37965), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// LineWeight is a read-write espLineWeight, the same enum IOperation.LineWeight uses.
        /// </summary>
        [DispId(37966)]
        espLineWeight LineWeight { [DispId(37966), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37966), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-only Plane, returned as a Plane wrapper whose twelve doubles are themselves
        /// settable.
        /// </summary>
        [DispId(37967)]
        Plane Plane { [DispId(37967), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-only WorkCoordinate on DispId 37968.
        /// </summary>
        [DispId(37968)]
        WorkCoordinate WorkCoordinate { [DispId(37968), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface Layer
    {
        /// <summary>
        /// The layer's Name is read-write on DispId 35520.
        /// </summary>
        [DispId(35520)]
        string Name { [DispId(35520), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(35520), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Visible is a read-write bool on DispId 35521, marshalled as VARIANT_BOOL.
        /// </summary>
        [DispId(35521)]
        bool Visible { [DispId(35521), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(35521), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IOperation
    {
        /// <summary>
        /// The operation's Name is read-write, and OperationClass.Name reuses DispId 41472.
        /// </summary>
        [DispId(41472)]
        string Name { [DispId(41472), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41472), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Key is read-only on DispId 41473. OperationClass.Key takes this number instead of the
        /// graphic-object 32643.
        /// </summary>
        [DispId(41473)]
        string Key { [DispId(41473), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Technology is typed object and must be cast to its own library's interface or called
        /// late-bound.
        /// </summary>
        [DispId(41474)]
        object Technology { [DispId(41474), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Lets an Operation reach back to its Document and, through Document.Application, to the
        /// application.
        /// </summary>
        [DispId(41475)]
        Document Document { [DispId(41475), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Typed with the interface IFeature, whose read-write Name is declared above.
        /// </summary>
        [DispId(41476)]
        IFeature Feature { [DispId(41476), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns CustomProperties from the EspritProperties library.
        /// </summary>
        [DispId(41477)]
        EspritProperties.CustomProperties CustomProperties { [DispId(41477), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// The ToolPath's Count gives the number of items, and IToolPath's item methods take Index
        /// starting at 1. With Count 5 the valid indexes are 1 to 5, and ItemCopyArray(3, 3) asks
        /// for items 3, 4 and 5.
        /// </summary>
        [DispId(41478)]
        ToolPath ToolPath { [DispId(41478), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// This is the first of five read-write rebuild and state flags on DispIds 41479 to 41483,
        /// each marshalled as VARIANT_BOOL and set by its own call.
        /// </summary>
        [DispId(41479)]
        bool NeedsRebuild { [DispId(41479), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41479), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(41480)]
        bool NeedsPartialRebuild { [DispId(41480), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41480), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(41481)]
        bool Rebuildable { [DispId(41481), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41481), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(41482)]
        bool SuppressRebuildOnModify { [DispId(41482), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41482), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(41483)]
        bool Suppress { [DispId(41483), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41483), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Visible is a read-write bool on DispId 41484.
        /// </summary>
        [DispId(41484)]
        bool Visible { [DispId(41484), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41484), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// LineWeight is a read-write espLineWeight, as on FeatureChain.
        /// </summary>
        [DispId(41485)]
        espLineWeight LineWeight { [DispId(41485), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41485), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IWorkCoordinate
    {
        /// <summary>
        /// Plane is returned as ESPPLANE rather than as a Plane wrapper, and only has a getter.
        /// WorkCoordinateClass repeats DispId 43776.
        /// </summary>
        [DispId(43776)]
        ESPPLANE Plane { [DispId(43776), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface ISimulationSolid
    {
        /// <summary>
        /// Read-only Name on DispId 43072, the same number IDualDocument.Application uses on its
        /// own interface.
        /// </summary>
        [DispId(43072)]
        string Name { [DispId(43072), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Tolerance is a read-write double passed straight to the COM object.
        /// </summary>
        [DispId(43073)]
        double Tolerance { [DispId(43073), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(43073), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface ISolid
    {
        /// <summary>
        /// SolidBody is untyped, so it must be cast before use, and a cast to an interface the
        /// object does not support throws InvalidCastException.
        /// </summary>
        [DispId(40256)]
        object SolidBody { [DispId(40256), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IHeads
    {
        /// <summary>
        /// Count of heads, reached through LatheMachineSetup.Heads.
        /// </summary>
        [DispId(37504)]
        int Count { [DispId(37504), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface ISpindles
    {
        /// <summary>
        /// Count of spindles, the bound for the indexer below.
        /// </summary>
        [DispId(39104)]
        int Count { [DispId(39104), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer on DispId 0, returning a Spindle whose member here is its read-only
        /// Name.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        Spindle this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface ISpindle
    {
        /// <summary>
        /// Read-only Name on DispId 42304.
        /// </summary>
        [DispId(42304)]
        string Name { [DispId(42304), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IToolBar
    {
        /// <summary>
        /// Read-only toolbar name on DispId 39168.
        /// </summary>
        [DispId(39168)]
        string Name { [DispId(39168), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Count of the controls on the toolbar, the bound for the indexer.
        /// </summary>
        [DispId(39169)]
        int Count { [DispId(39169), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning ToolBarControl. Each control's Enabled and ScreenTip can be
        /// set.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        ToolBarControl this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IToolBarControl
    {
        /// <summary>
        /// Enabled is a read-write bool on DispId 37696.
        /// </summary>
        [DispId(37696)]
        bool Enabled { [DispId(37696), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37696), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// ScreenTip is a read-write string. Each set sends a new BSTR to the COM object.
        /// </summary>
        [DispId(37697)]
        string ScreenTip { [DispId(37697), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37697), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IToolBars
    {
        /// <summary>
        /// Count of toolbars on DispId 37120.
        /// </summary>
        [DispId(37120)]
        int Count { [DispId(37120), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Index is typed object, so it crosses as a VARIANT and the COM object decides which kinds
        /// of key it accepts.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        ToolBar this[object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IPMTabs
    {
        /// <summary>
        /// Count of project manager tabs.
        /// </summary>
        [DispId(42624)]
        int Count { [DispId(42624), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning a PMTab by int.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        PMTab this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// HWND is exposed as an int. Wrap it in an IntPtr to pass it to Win32 functions that take
        /// a window handle.
        /// </summary>
        [DispId(42626)]
        int HWND { [DispId(42626), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// ActiveTab is read-write. Assign a PMTab wrapper obtained through the indexer above.
        /// </summary>
        [DispId(42627)]
        PMTab ActiveTab { [DispId(42627), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(42627), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IPMTab
    {
        /// <summary>
        /// Read-only Caption string on DispId 36544.
        /// </summary>
        [DispId(36544)]
        string Caption { [DispId(36544), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// The tab's HWND as an int, like PMTabs.HWND.
        /// </summary>
        [DispId(36545)]
        int HWND { [DispId(36545), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IProjectManager
    {
        /// <summary>
        /// Returns the PMTabs collection of the project manager.
        /// </summary>
        [DispId(34944)]
        PMTabs PMTabs { [DispId(34944), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Visible is a read-write bool on DispId 34945.
        /// </summary>
        [DispId(34945)]
        bool Visible { [DispId(34945), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(34945), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IToolPath
    {
        /// <summary>
        /// IToolPath is a ComImport dual interface, so the runtime binds its members to vtable
        /// slots by their metadata order, not by DispId, and moving or inserting members next to
        /// Count shifts the native slot each one calls. Count is also the highest 1-based index
        /// that ItemCopy, Replace and Remove accept.
        /// </summary>
        [DispId(36160)]
        int Count { [DispId(36160), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IGroup
    {
        /// <summary>
        /// Count of graphic objects in the group, on DispId 40064.
        /// </summary>
        [DispId(40064)]
        int Count { [DispId(40064), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning GraphicObject. SelectionSetClass reuses both of these DispIds.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        GraphicObject this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface ISelectionSet
    {
        /// <summary>
        /// Read-only Name on DispId 30208.
        /// </summary>
        [DispId(30208)]
        string Name { [DispId(30208), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// DigitizeMask is typed object, so it crosses as a VARIANT. Which kinds of value it
        /// accepts is decided by the COM object.
        /// </summary>
        [DispId(30209)]
        object DigitizeMask { [DispId(30209), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(30209), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// DigitizePrompt is a read-write string.
        /// </summary>
        [DispId(30210)]
        string DigitizePrompt { [DispId(30210), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(30210), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// AddCopiesToSelectionSet is a read-write bool, marshalled as VARIANT_BOOL.
        /// </summary>
        [DispId(30211)]
        bool AddCopiesToSelectionSet { [DispId(30211), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(30211), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface IGraphicsCollection
    {
        /// <summary>
        /// Count of graphic objects in the document, the bound for the indexer.
        /// </summary>
        [DispId(33152)]
        int Count { [DispId(33152), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning GraphicObject. Each item's GraphicObjectType reports its kind
        /// as espGraphicObjectType.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        GraphicObject this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IOperations
    {
        /// <summary>
        /// Count of operations, the bound for the indexer below.
        /// </summary>
        [DispId(39680)]
        int Count { [DispId(39680), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning an Operation by int. From it, ToolPath and the rebuild flags
        /// can be reached.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        Operation this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// BatchMode is a read-write bool on DispId 39682.
        /// </summary>
        [DispId(39682)]
        bool BatchMode { [DispId(39682), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(39682), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial interface ISelectionSets
    {
        /// <summary>
        /// Count of selection sets.
        /// </summary>
        [DispId(33472)]
        int Count { [DispId(33472), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// The indexer takes object, so a key of any VARIANT type the COM object accepts can be
        /// passed.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        SelectionSet this[object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface ILayers
    {
        /// <summary>
        /// Count of layers.
        /// </summary>
        [DispId(44288)]
        int Count { [DispId(44288), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Object-typed indexer returning Layer, marshalled as a VARIANT key.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        Layer this[object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IPlanes
    {
        /// <summary>
        /// Count of planes.
        /// </summary>
        [DispId(33216)]
        int Count { [DispId(33216), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Object-typed indexer returning Plane, like the one on Layers.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        Plane this[object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IFeatureChains
    {
        /// <summary>
        /// Count of feature chains.
        /// </summary>
        [DispId(30272)]
        int Count { [DispId(30272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning FeatureChain by int.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        FeatureChain this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IFeatureSets
    {
        /// <summary>
        /// Count of feature sets.
        /// </summary>
        [DispId(28992)]
        int Count { [DispId(28992), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning FeatureSet by int. Each FeatureSet has its own Count and
        /// indexer.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        FeatureSet this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface ISegments
    {
        /// <summary>
        /// Count of segments.
        /// </summary>
        [DispId(43264)]
        int Count { [DispId(43264), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning Segment. Its endpoint doubles are settable.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        Segment this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface ISolids
    {
        /// <summary>
        /// Count of solids on DispId 40512, unrelated to the same number on
        /// IDualApplication.Document.
        /// </summary>
        [DispId(40512)]
        int Count { [DispId(40512), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning Solid, whose SolidBody is untyped.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        Solid this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface ISimulation
    {
        /// <summary>
        /// Count of simulation solids.
        /// </summary>
        [DispId(38080)]
        int Count { [DispId(38080), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning SimulationSolid.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        SimulationSolid this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface ILatheMachineSetup
    {
        /// <summary>
        /// Returns Heads, which only offers a Count.
        /// </summary>
        [DispId(37248)]
        Heads Heads { [DispId(37248), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns Spindles, with Count and an int indexer.
        /// </summary>
        [DispId(37249)]
        Spindles Spindles { [DispId(37249), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface IMillMachineSetup
    {
        /// <summary>
        /// The first of six read-only Axis1 doubles on DispIds 42368 to 42373.
        /// MillMachineSetupClass repeats them in the same order.
        /// </summary>
        [DispId(42368)]
        double Axis1Ux { [DispId(42368), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Axis1Uy is on DispId 42369.
        /// </summary>
        [DispId(42369)]
        double Axis1Uy { [DispId(42369), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Axis1Uz is on DispId 42370.
        /// </summary>
        [DispId(42370)]
        double Axis1Uz { [DispId(42370), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Axis1Xp starts the second group of three, on DispId 42371.
        /// </summary>
        [DispId(42371)]
        double Axis1Xp { [DispId(42371), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Axis1Yp is on DispId 42372.
        /// </summary>
        [DispId(42372)]
        double Axis1Yp { [DispId(42372), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Axis1Zp is on DispId 42373.
        /// </summary>
        [DispId(42373)]
        double Axis1Zp { [DispId(42373), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class AnnotationClass
    {
        /// <summary>
        /// AnnotationClass repeats IGraphicObject's five members with DispIds 32640 to 32644. As
        /// public virtual extern members with InternalCall, they have no managed body, and the
        /// runtime supplies the call.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// The member is virtual, so an override in a derived type would replace this
        /// runtime-supplied call.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped. The getter and setter keep the shared DispId 32642.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Key uses the graphic-object DispId 32643 here.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer on the shared DispId 32644.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class ApplicationClass
    {
        /// <summary>
        /// ApplicationClass repeats IDualApplication's DispIds 40512 to 40518, so the class and the
        /// interface reach the same native members.
        /// </summary>
        [DispId(40512)]
        public virtual extern Document Document { [DispId(40512), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// AddIn is typed object, as on the interface.
        /// </summary>
        [DispId(40513)]
        public virtual extern object AddIn { [DispId(40513), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Menus is typed object, as on the interface.
        /// </summary>
        [DispId(40514)]
        public virtual extern object Menus { [DispId(40514), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-only TempDir string, marshalled from a BSTR on each get.
        /// </summary>
        [DispId(40515)]
        public virtual extern string TempDir { [DispId(40515), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns ToolBars with DispId 40516.
        /// </summary>
        [DispId(40516)]
        public virtual extern ToolBars ToolBars { [DispId(40516), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Returns ProjectManager with DispId 40517.
        /// </summary>
        [DispId(40517)]
        public virtual extern ProjectManager ProjectManager { [DispId(40517), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// The only read-write member on the class, matching
        /// IDualApplication.CommandProcessingState.
        /// </summary>
        [DispId(40518)]
        public virtual extern bool CommandProcessingState { [DispId(40518), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(40518), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class ArcClass
    {
        /// <summary>
        /// ArcClass combines the five shared graphic-object members with IArc's eleven read-only
        /// members, each keeping its interface DispId.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// GraphicsCollectionIndex uses the shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped, marshalled as VARIANT_BOOL.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Key uses the shared DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer on DispId 32644.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// CenterPoint is on DispId 32768 and returns a Point wrapper.
        /// </summary>
        [DispId(32768)]
        public virtual extern Point CenterPoint { [DispId(32768), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Direction as espClockDirection.
        /// </summary>
        [DispId(32769)]
        public virtual extern espClockDirection Direction { [DispId(32769), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Radius on DispId 32770.
        /// </summary>
        [DispId(32770)]
        public virtual extern double Radius { [DispId(32770), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// StartAngle on DispId 32771.
        /// </summary>
        [DispId(32771)]
        public virtual extern double StartAngle { [DispId(32771), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// EndAngle on DispId 32772.
        /// </summary>
        [DispId(32772)]
        public virtual extern double EndAngle { [DispId(32772), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Length on DispId 32773, read straight from the COM object.
        /// </summary>
        [DispId(32773)]
        public virtual extern double Length { [DispId(32773), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Ux starts the arc's five direction doubles, DispIds 32774 to 32778.
        /// </summary>
        [DispId(32774)]
        public virtual extern double Ux { [DispId(32774), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Uy on DispId 32775.
        /// </summary>
        [DispId(32775)]
        public virtual extern double Uy { [DispId(32775), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Vx on DispId 32776.
        /// </summary>
        [DispId(32776)]
        public virtual extern double Vx { [DispId(32776), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Vy on DispId 32777.
        /// </summary>
        [DispId(32777)]
        public virtual extern double Vy { [DispId(32777), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Wz on DispId 32778, the last arc member.
        /// </summary>
        [DispId(32778)]
        public virtual extern double Wz { [DispId(32778), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class CircleClass
    {
        /// <summary>
        /// CircleClass only carries the five shared graphic-object members here, with DispIds 32640
        /// to 32644.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class CurveClass
    {
        /// <summary>
        /// CurveClass, like CircleClass, repeats only the five shared graphic-object members.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class DocumentClass
    {
        /// <summary>
        /// DocumentClass repeats IDualDocument's DispIds 43072 to 43092 in the same order.
        /// </summary>
        [DispId(43072)]
        public virtual extern Application Application { [DispId(43072), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Group on DispId 43073.
        /// </summary>
        [DispId(43073)]
        public virtual extern Group Group { [DispId(43073), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// GraphicsCollection on DispId 43074.
        /// </summary>
        [DispId(43074)]
        public virtual extern GraphicsCollection GraphicsCollection { [DispId(43074), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Operations on DispId 43075.
        /// </summary>
        [DispId(43075)]
        public virtual extern Operations Operations { [DispId(43075), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// SelectionSets on DispId 43076.
        /// </summary>
        [DispId(43076)]
        public virtual extern SelectionSets SelectionSets { [DispId(43076), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Layers on DispId 43077.
        /// </summary>
        [DispId(43077)]
        public virtual extern Layers Layers { [DispId(43077), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Planes on DispId 43078.
        /// </summary>
        [DispId(43078)]
        public virtual extern Planes Planes { [DispId(43078), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// FeatureChains on DispId 43079.
        /// </summary>
        [DispId(43079)]
        public virtual extern FeatureChains FeatureChains { [DispId(43079), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// FeatureSets on DispId 43080.
        /// </summary>
        [DispId(43080)]
        public virtual extern FeatureSets FeatureSets { [DispId(43080), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Typed ISegments, as on the interface, unlike the coclass-typed neighbours.
        /// </summary>
        [DispId(43081)]
        public virtual extern ISegments Segments { [DispId(43081), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Points on DispId 43082.
        /// </summary>
        [DispId(43082)]
        public virtual extern Points Points { [DispId(43082), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Solids on DispId 43083.
        /// </summary>
        [DispId(43083)]
        public virtual extern Solids Solids { [DispId(43083), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Simulation on DispId 43084.
        /// </summary>
        [DispId(43084)]
        public virtual extern Simulation Simulation { [DispId(43084), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Tools is typed object and must be cast before use.
        /// </summary>
        [DispId(43085)]
        public virtual extern object Tools { [DispId(43085), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// TechnologyUtility is typed object and must be cast before use.
        /// </summary>
        [DispId(43086)]
        public virtual extern object TechnologyUtility { [DispId(43086), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// SystemUnit is a read-only enum with no range check.
        /// </summary>
        [DispId(43087)]
        public virtual extern espUnitType SystemUnit { [DispId(43087), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// LatheMachineSetup on DispId 43088.
        /// </summary>
        [DispId(43088)]
        public virtual extern LatheMachineSetup LatheMachineSetup { [DispId(43088), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// MillMachineSetup on DispId 43089.
        /// </summary>
        [DispId(43089)]
        public virtual extern MillMachineSetup MillMachineSetup { [DispId(43089), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write ActiveLayer. Its setter sends the Layer wrapper's pointer to the COM object.
        /// </summary>
        [DispId(43090)]
        public virtual extern Layer ActiveLayer { [DispId(43090), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(43090), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write ActivePlane on DispId 43091.
        /// </summary>
        [DispId(43091)]
        public virtual extern Plane ActivePlane { [DispId(43091), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(43091), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write ActiveSelectionSet on DispId 43092.
        /// </summary>
        [DispId(43092)]
        public virtual extern SelectionSet ActiveSelectionSet { [DispId(43092), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(43092), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class DraftConicFeatureClass
    {
        /// <summary>
        /// DraftConicFeatureClass has the five shared graphic-object members plus IFeature's Name.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Name reuses IFeature's DispId 33792.
        /// </summary>
        [DispId(33792)]
        public virtual extern string Name { [DispId(33792), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(33792), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class FeatureChainClass
    {
        /// <summary>
        /// FeatureChainClass mirrors FeatureChain member for member, with DispIds 37952 to 37968.
        /// </summary>
        [DispId(37952)]
        public virtual extern string Name { [DispId(37952), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37952), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-only Key on DispId 37953.
        /// </summary>
        [DispId(37953)]
        public virtual extern string Key { [DispId(37953), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Count on DispId 37954, bounding the indexer.
        /// </summary>
        [DispId(37954)]
        public virtual extern int Count { [DispId(37954), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default Item indexer on DispId 0.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern GraphicObject this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Element is marshalled as IDispatch, as on the interface.
        /// </summary>
        [DispId(37956), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Add([MarshalAs(UnmanagedType.IDispatch)] object Element);
        /// <summary>
        /// Read-only Area.
        /// </summary>
        [DispId(37957)]
        public virtual extern double Area { [DispId(37957), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write colour as an unsigned 32-bit value.
        /// </summary>
        [DispId(37958)]
        public virtual extern uint Color { [DispId(37958), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37958), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write CutSide enum.
        /// </summary>
        [DispId(37959)]
        public virtual extern espOffsetSide CutSide { [DispId(37959), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37959), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write MaterialRemoval enum.
        /// </summary>
        [DispId(37960)]
        public virtual extern espMaterialRemoval MaterialRemoval { [DispId(37960), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37960), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write Depth.
        /// </summary>
        [DispId(37961)]
        public virtual extern double Depth { [DispId(37961), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37961), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write DraftAngle.
        /// </summary>
        [DispId(37962)]
        public virtual extern double DraftAngle { [DispId(37962), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37962), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-only MaxZ.
        /// </summary>
        [DispId(37963)]
        public virtual extern double MaxZ { [DispId(37963), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-only MinZ.
        /// </summary>
        [DispId(37964)]
        public virtual extern double MinZ { [DispId(37964), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Type enum.
        /// </summary>
        [DispId(37965)]
        public virtual extern espFeatureType Type { [DispId(37965), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37965), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write LineWeight enum.
        /// </summary>
        [DispId(37966)]
        public virtual extern espLineWeight LineWeight { [DispId(37966), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37966), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-only Plane wrapper.
        /// </summary>
        [DispId(37967)]
        public virtual extern Plane Plane { [DispId(37967), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-only WorkCoordinate.
        /// </summary>
        [DispId(37968)]
        public virtual extern WorkCoordinate WorkCoordinate { [DispId(37968), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class FeatureChainsClass
    {
        /// <summary>
        /// FeatureChainsClass repeats IFeatureChains' Count on DispId 30272.
        /// </summary>
        [DispId(30272)]
        public virtual extern int Count { [DispId(30272), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning FeatureChain by int.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern FeatureChain this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class FeaturePtopClass
    {
        /// <summary>
        /// FeaturePtopClass has the five shared graphic-object members and IFeature's Name.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Name on IFeature's DispId 33792.
        /// </summary>
        [DispId(33792)]
        public virtual extern string Name { [DispId(33792), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(33792), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class FeatureSetClass
    {
        /// <summary>
        /// FeatureSetClass is both a graphic object and a collection, so it carries the shared
        /// members as well as IFeatureSet's Name, Count and indexer.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Name on IFeatureSet's DispId 37888.
        /// </summary>
        [DispId(37888)]
        public virtual extern string Name { [DispId(37888), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37888), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Count on DispId 37889, bounding the indexer.
        /// </summary>
        [DispId(37889)]
        public virtual extern int Count { [DispId(37889), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning GraphicObject.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern GraphicObject this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class FeatureSetsClass
    {
        /// <summary>
        /// FeatureSetsClass repeats Count on DispId 28992.
        /// </summary>
        [DispId(28992)]
        public virtual extern int Count { [DispId(28992), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning FeatureSet by int.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern FeatureSet this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class FreeFormFeatureClass
    {
        /// <summary>
        /// FreeFormFeatureClass has the shared graphic-object members plus IFreeFormFeature's Name,
        /// Count, Item and WorkCoordinate.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Name on DispId 30656.
        /// </summary>
        [DispId(30656)]
        public virtual extern string Name { [DispId(30656), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(30656), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Count on DispId 30657, bounding Item.
        /// </summary>
        [DispId(30657)]
        public virtual extern int Count { [DispId(30657), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Item is a method on DispId 30658, not a default indexer, so it is called as Item(i).
        /// </summary>
        [DispId(30658), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern EspritFeatures.ComFreeFormFeatureElement Item(int Index);
        /// <summary>
        /// Read-only WorkCoordinate on DispId 30659.
        /// </summary>
        [DispId(30659)]
        public virtual extern WorkCoordinate WorkCoordinate { [DispId(30659), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class GraphicObjectClass
    {
        /// <summary>
        /// GraphicObjectClass carries only the five shared members, the common view of any element
        /// returned by the GraphicObject indexers.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class GraphicsCollectionClass
    {
        /// <summary>
        /// GraphicsCollectionClass repeats Count on DispId 33152.
        /// </summary>
        [DispId(33152)]
        public virtual extern int Count { [DispId(33152), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning GraphicObject.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern GraphicObject this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class GroupClass
    {
        /// <summary>
        /// GroupClass repeats Count on DispId 40064.
        /// </summary>
        [DispId(40064)]
        public virtual extern int Count { [DispId(40064), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning GraphicObject.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern GraphicObject this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class HeadsClass
    {
        /// <summary>
        /// HeadsClass only exposes Count, on DispId 37504.
        /// </summary>
        [DispId(37504)]
        public virtual extern int Count { [DispId(37504), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class LatheMachineSetupClass
    {
        /// <summary>
        /// LatheMachineSetupClass returns Heads on DispId 37248.
        /// </summary>
        [DispId(37248)]
        public virtual extern Heads Heads { [DispId(37248), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Spindles on DispId 37249.
        /// </summary>
        [DispId(37249)]
        public virtual extern Spindles Spindles { [DispId(37249), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class LayersClass
    {
        /// <summary>
        /// LayersClass repeats Count on DispId 44288.
        /// </summary>
        [DispId(44288)]
        public virtual extern int Count { [DispId(44288), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Object-typed indexer, marshalled as a VARIANT key.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern Layer this[object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class LineClass
    {
        /// <summary>
        /// LineClass repeats only the five shared graphic-object members.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class MillMachineSetupClass
    {
        /// <summary>
        /// MillMachineSetupClass repeats the six read-only Axis1 doubles on DispIds 42368 to 42373.
        /// </summary>
        [DispId(42368)]
        public virtual extern double Axis1Ux { [DispId(42368), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Axis1Uy on DispId 42369.
        /// </summary>
        [DispId(42369)]
        public virtual extern double Axis1Uy { [DispId(42369), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Axis1Uz on DispId 42370.
        /// </summary>
        [DispId(42370)]
        public virtual extern double Axis1Uz { [DispId(42370), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Axis1Xp on DispId 42371.
        /// </summary>
        [DispId(42371)]
        public virtual extern double Axis1Xp { [DispId(42371), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Axis1Yp on DispId 42372.
        /// </summary>
        [DispId(42372)]
        public virtual extern double Axis1Yp { [DispId(42372), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Axis1Zp on DispId 42373.
        /// </summary>
        [DispId(42373)]
        public virtual extern double Axis1Zp { [DispId(42373), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class OperationClass
    {
        /// <summary>
        /// OperationClass carries four of the shared graphic-object members plus IOperation's
        /// members. GraphicObjectType, GraphicsCollectionIndex, Grouped and Layer keep DispIds
        /// 32640 to 32644.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Key here takes IOperation's DispId 41473 rather than the graphic-object 32643, so calls
        /// for Key are dispatched with 41473.
        /// </summary>
        [DispId(41473)]
        public virtual extern string Key { [DispId(41473), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer on the shared DispId 32644.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Name on IOperation's DispId 41472.
        /// </summary>
        [DispId(41472)]
        public virtual extern string Name { [DispId(41472), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41472), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Technology is typed object and must be cast before use.
        /// </summary>
        [DispId(41474)]
        public virtual extern object Technology { [DispId(41474), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Document the operation reports, on DispId 41475.
        /// </summary>
        [DispId(41475)]
        public virtual extern Document Document { [DispId(41475), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Feature, typed with the interface IFeature.
        /// </summary>
        [DispId(41476)]
        public virtual extern IFeature Feature { [DispId(41476), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// CustomProperties from the EspritProperties library.
        /// </summary>
        [DispId(41477)]
        public virtual extern EspritProperties.CustomProperties CustomProperties { [DispId(41477), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// ToolPath, whose Count bounds the 1-based indexes of its item methods.
        /// </summary>
        [DispId(41478)]
        public virtual extern ToolPath ToolPath { [DispId(41478), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write NeedsRebuild.
        /// </summary>
        [DispId(41479)]
        public virtual extern bool NeedsRebuild { [DispId(41479), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41479), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write NeedsPartialRebuild.
        /// </summary>
        [DispId(41480)]
        public virtual extern bool NeedsPartialRebuild { [DispId(41480), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41480), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write Rebuildable.
        /// </summary>
        [DispId(41481)]
        public virtual extern bool Rebuildable { [DispId(41481), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41481), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write SuppressRebuildOnModify.
        /// </summary>
        [DispId(41482)]
        public virtual extern bool SuppressRebuildOnModify { [DispId(41482), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41482), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write Suppress.
        /// </summary>
        [DispId(41483)]
        public virtual extern bool Suppress { [DispId(41483), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41483), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write Visible.
        /// </summary>
        [DispId(41484)]
        public virtual extern bool Visible { [DispId(41484), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41484), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write LineWeight enum.
        /// </summary>
        [DispId(41485)]
        public virtual extern espLineWeight LineWeight { [DispId(41485), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41485), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class OperationsClass
    {
        /// <summary>
        /// OperationsClass repeats Count on DispId 39680.
        /// </summary>
        [DispId(39680)]
        public virtual extern int Count { [DispId(39680), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning Operation by int.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern Operation this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write BatchMode on DispId 39682.
        /// </summary>
        [DispId(39682)]
        public virtual extern bool BatchMode { [DispId(39682), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(39682), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class PMTabClass
    {
        /// <summary>
        /// PMTabClass repeats Caption on DispId 36544.
        /// </summary>
        [DispId(36544)]
        public virtual extern string Caption { [DispId(36544), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// HWND as an int, on DispId 36545.
        /// </summary>
        [DispId(36545)]
        public virtual extern int HWND { [DispId(36545), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class PMTabsClass
    {
        /// <summary>
        /// PMTabsClass repeats Count on DispId 42624.
        /// </summary>
        [DispId(42624)]
        public virtual extern int Count { [DispId(42624), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning PMTab by int.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern PMTab this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// HWND as an int, on DispId 42626.
        /// </summary>
        [DispId(42626)]
        public virtual extern int HWND { [DispId(42626), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write ActiveTab on DispId 42627.
        /// </summary>
        [DispId(42627)]
        public virtual extern PMTab ActiveTab { [DispId(42627), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(42627), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class PlaneClass
    {
        /// <summary>
        /// PlaneClass repeats IPlane's Name, IsView and twelve doubles on DispIds 44544 to 44557.
        /// </summary>
        [DispId(44544)]
        public virtual extern string Name { [DispId(44544), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44544), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write IsView, marshalled as VARIANT_BOOL.
        /// </summary>
        [DispId(44545)]
        public virtual extern bool IsView { [DispId(44545), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44545), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// X on DispId 44546.
        /// </summary>
        [DispId(44546)]
        public virtual extern double X { [DispId(44546), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44546), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Y on DispId 44547.
        /// </summary>
        [DispId(44547)]
        public virtual extern double Y { [DispId(44547), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44547), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Z on DispId 44548.
        /// </summary>
        [DispId(44548)]
        public virtual extern double Z { [DispId(44548), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44548), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Ux on DispId 44549.
        /// </summary>
        [DispId(44549)]
        public virtual extern double Ux { [DispId(44549), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44549), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Uy on DispId 44550.
        /// </summary>
        [DispId(44550)]
        public virtual extern double Uy { [DispId(44550), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44550), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Uz on DispId 44551.
        /// </summary>
        [DispId(44551)]
        public virtual extern double Uz { [DispId(44551), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44551), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Vx on DispId 44552.
        /// </summary>
        [DispId(44552)]
        public virtual extern double Vx { [DispId(44552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Vy on DispId 44553.
        /// </summary>
        [DispId(44553)]
        public virtual extern double Vy { [DispId(44553), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44553), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Vz on DispId 44554.
        /// </summary>
        [DispId(44554)]
        public virtual extern double Vz { [DispId(44554), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44554), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Wx on DispId 44555.
        /// </summary>
        [DispId(44555)]
        public virtual extern double Wx { [DispId(44555), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44555), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Wy on DispId 44556.
        /// </summary>
        [DispId(44556)]
        public virtual extern double Wy { [DispId(44556), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44556), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Wz on DispId 44557, the last plane member.
        /// </summary>
        [DispId(44557)]
        public virtual extern double Wz { [DispId(44557), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(44557), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class PlanesClass
    {
        /// <summary>
        /// PlanesClass repeats Count on DispId 33216.
        /// </summary>
        [DispId(33216)]
        public virtual extern int Count { [DispId(33216), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Object-typed indexer returning Plane.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern Plane this[object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class PointClass
    {
        /// <summary>
        /// PointClass has the five shared graphic-object members plus IPoint's X, Y and Z.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// X on DispId 36096.
        /// </summary>
        [DispId(36096)]
        public virtual extern double X { [DispId(36096), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(36096), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Y on DispId 36097.
        /// </summary>
        [DispId(36097)]
        public virtual extern double Y { [DispId(36097), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(36097), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Z on DispId 36098.
        /// </summary>
        [DispId(36098)]
        public virtual extern double Z { [DispId(36098), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(36098), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class ProjectManagerClass
    {
        /// <summary>
        /// ProjectManagerClass returns PMTabs on DispId 34944.
        /// </summary>
        [DispId(34944)]
        public virtual extern PMTabs PMTabs { [DispId(34944), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Visible on DispId 34945.
        /// </summary>
        [DispId(34945)]
        public virtual extern bool Visible { [DispId(34945), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(34945), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class RuledFeatureClass
    {
        /// <summary>
        /// RuledFeatureClass has the five shared graphic-object members and IFeature's Name.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Name on IFeature's DispId 33792.
        /// </summary>
        [DispId(33792)]
        public virtual extern string Name { [DispId(33792), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(33792), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class SegmentClass
    {
        /// <summary>
        /// SegmentClass has the five shared graphic-object members plus ISegment's six endpoint
        /// doubles and Color.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// XStart on DispId 41472.
        /// </summary>
        [DispId(41472)]
        public virtual extern double XStart { [DispId(41472), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41472), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// YStart on DispId 41473.
        /// </summary>
        [DispId(41473)]
        public virtual extern double YStart { [DispId(41473), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41473), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// ZStart on DispId 41474.
        /// </summary>
        [DispId(41474)]
        public virtual extern double ZStart { [DispId(41474), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41474), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// XEnd on DispId 41475.
        /// </summary>
        [DispId(41475)]
        public virtual extern double XEnd { [DispId(41475), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41475), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// YEnd on DispId 41476.
        /// </summary>
        [DispId(41476)]
        public virtual extern double YEnd { [DispId(41476), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41476), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// ZEnd on DispId 41477.
        /// </summary>
        [DispId(41477)]
        public virtual extern double ZEnd { [DispId(41477), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41477), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Colour as an unsigned 32-bit value, on DispId 41478.
        /// </summary>
        [DispId(41478)]
        public virtual extern uint Color { [DispId(41478), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(41478), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class SelectionSetClass
    {
        /// <summary>
        /// SelectionSetClass takes DispIds 40064 and 0 for Count and Item, the numbers IGroup uses.
        /// It then adds ISelectionSet's four members.
        /// </summary>
        [DispId(40064)]
        public virtual extern int Count { [DispId(40064), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning GraphicObject by int.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern GraphicObject this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-only Name on DispId 30208.
        /// </summary>
        [DispId(30208)]
        public virtual extern string Name { [DispId(30208), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// DigitizeMask is typed object and crosses as a VARIANT.
        /// </summary>
        [DispId(30209)]
        public virtual extern object DigitizeMask { [DispId(30209), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(30209), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write DigitizePrompt string.
        /// </summary>
        [DispId(30210)]
        public virtual extern string DigitizePrompt { [DispId(30210), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(30210), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write AddCopiesToSelectionSet.
        /// </summary>
        [DispId(30211)]
        public virtual extern bool AddCopiesToSelectionSet { [DispId(30211), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(30211), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class SelectionSetsClass
    {
        /// <summary>
        /// SelectionSetsClass repeats Count on DispId 33472.
        /// </summary>
        [DispId(33472)]
        public virtual extern int Count { [DispId(33472), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Object-typed indexer returning SelectionSet.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern SelectionSet this[object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class SimulationClass
    {
        /// <summary>
        /// SimulationClass repeats Count on DispId 38080.
        /// </summary>
        [DispId(38080)]
        public virtual extern int Count { [DispId(38080), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning SimulationSolid.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern SimulationSolid this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class SimulationSolidClass
    {
        /// <summary>
        /// Read-only Name on DispId 43072.
        /// </summary>
        [DispId(43072)]
        public virtual extern string Name { [DispId(43072), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Tolerance on DispId 43073.
        /// </summary>
        [DispId(43073)]
        public virtual extern double Tolerance { [DispId(43073), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(43073), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class SolidClass
    {
        /// <summary>
        /// SolidClass has the five shared graphic-object members plus SolidBody.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// SolidBody is typed object and must be cast before use.
        /// </summary>
        [DispId(40256)]
        public virtual extern object SolidBody { [DispId(40256), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class SolidsClass
    {
        /// <summary>
        /// SolidsClass repeats Count on DispId 40512.
        /// </summary>
        [DispId(40512)]
        public virtual extern int Count { [DispId(40512), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning Solid by int.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern Solid this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class SpindleClass
    {
        /// <summary>
        /// SpindleClass repeats the read-only Name on DispId 42304.
        /// </summary>
        [DispId(42304)]
        public virtual extern string Name { [DispId(42304), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class SpindlesClass
    {
        /// <summary>
        /// SpindlesClass repeats Count on DispId 39104.
        /// </summary>
        [DispId(39104)]
        public virtual extern int Count { [DispId(39104), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning Spindle by int.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern Spindle this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class ToolBarClass
    {
        /// <summary>
        /// ToolBarClass repeats the read-only Name on DispId 39168.
        /// </summary>
        [DispId(39168)]
        public virtual extern string Name { [DispId(39168), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Count on DispId 39169, bounding the indexer.
        /// </summary>
        [DispId(39169)]
        public virtual extern int Count { [DispId(39169), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Default indexer returning ToolBarControl.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern ToolBarControl this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class ToolBarControlClass
    {
        /// <summary>
        /// ToolBarControlClass repeats the read-write Enabled on DispId 37696.
        /// </summary>
        [DispId(37696)]
        public virtual extern bool Enabled { [DispId(37696), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37696), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read-write ScreenTip on DispId 37697.
        /// </summary>
        [DispId(37697)]
        public virtual extern string ScreenTip { [DispId(37697), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(37697), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class ToolBarsClass
    {
        /// <summary>
        /// ToolBarsClass repeats Count on DispId 37120.
        /// </summary>
        [DispId(37120)]
        public virtual extern int Count { [DispId(37120), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Object-typed indexer returning ToolBar.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern ToolBar this[object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class ToolPathClass
    {
        /// <summary>
        /// Count on DispId 36160, matching IToolPath.Count. It is the highest 1-based index the
        /// toolpath item methods accept.
        /// </summary>
        [DispId(36160)]
        public virtual extern int Count { [DispId(36160), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class UnknownElementClass
    {
        /// <summary>
        /// UnknownElementClass carries only the five shared graphic-object members.
        /// GraphicObjectType reports what the element is.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    public partial class WorkCoordinateClass
    {
        /// <summary>
        /// WorkCoordinateClass is also a graphic object, so it has the five shared members before
        /// its Plane.
        /// </summary>
        [DispId(32640)]
        public virtual extern espGraphicObjectType GraphicObjectType { [DispId(32640), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Shared DispId 32641.
        /// </summary>
        [DispId(32641)]
        public virtual extern int GraphicsCollectionIndex { [DispId(32641), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Grouped.
        /// </summary>
        [DispId(32642)]
        public virtual extern bool Grouped { [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32642), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Shared Key on DispId 32643.
        /// </summary>
        [DispId(32643)]
        public virtual extern string Key { [DispId(32643), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-write Layer.
        /// </summary>
        [DispId(32644)]
        public virtual extern Layer Layer { [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(32644), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Plane is returned as ESPPLANE on DispId 43776, as on IWorkCoordinate, and is read-only.
        /// </summary>
        [DispId(43776)]
        public virtual extern ESPPLANE Plane { [DispId(43776), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }
}
