/*
 * Declares COM interop types for the Esprit type library. There are four kinds. Coclass interfaces
 * join a default interface, and sometimes an event interface, to the class that `new` creates.
 * Memberless interfaces serve only as typed references. Dimension is a dual dispatch interface.
 * The remaining types are class wrappers for Arc, Circle, Segment and FeatureChain. Writing `new`
 * on a coclass interface makes the runtime activate the class named in its CoClass attribute by
 * that class's Guid, and hand back the interface. Casting between these types asks the COM object
 * for the target interface's Guid. Every member is an extern InternalCall, so no managed code
 * runs, and declaration order and DispIds decide which native member a call reaches.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    // Declarations of this type library that the other files use and that were not written out:
    // the coclass interfaces (each over its default interface, with the events of its source
    // interface, naming its class), the interfaces named without a declaration, and the classes of
    // the coclasses Arc, Circle, Segment and FeatureChain. Guids that no file gives are new.

    [ComImport, Guid("3F4030A7-EC9B-4541-B264-B539EBC58667"), CoClass(typeof(AnnotationClass))]
    public interface Annotation : IAnnotation { }

    /// <summary>
    /// Like every declaration here that adds no body, Annotations exposes exactly the members of
    /// the interface it extends. `new Annotations()` creates an AnnotationsClass object and returns
    /// it typed as this interface.
    /// </summary>
    [ComImport, Guid("18B16EB5-1BCA-4AF7-BD81-A0F4564C1414"), CoClass(typeof(AnnotationsClass))]
    public interface Annotations : IAnnotations { }

    [ComImport, Guid("F90A9C55-9231-45E6-880B-02829FEADAEF"), CoClass(typeof(AnnotationSegmentsClass))]
    public interface AnnotationSegments : IAnnotationSegments { }

    /// <summary>
    /// Application also extends _IApplicationEvents_Event, so handlers can be attached to the
    /// application's events through this same reference without casting to ApplicationClass.
    /// </summary>
    [ComImport, Guid("69663F38-EE6F-409F-9540-30E15ACD8E0A"), CoClass(typeof(ApplicationClass))]
    public interface Application : IDualApplication, _IApplicationEvents_Event { }

    [ComImport, Guid("6621B3B9-40CA-4267-AD9B-589C9C002088"), CoClass(typeof(ArcsClass))]
    public interface Arcs : IArcs { }

    [ComImport, Guid("83C93083-96CF-49F0-80C6-6AD23C05FC9E"), CoClass(typeof(ArrowedObjectsClass))]
    public interface ArrowedObjects : IArrowedObjects { }

    [ComImport, Guid("6916EFFF-5343-4BC1-8E9D-A738C3B91361"), CoClass(typeof(CadFeatureClass))]
    public interface CadFeature : ICadFeature { }

    [ComImport, Guid("0120E475-1C1D-4EB9-B2DB-6155D977BA54"), CoClass(typeof(CadFeaturesClass))]
    public interface CadFeatures : ICadFeatures { }

    [ComImport, Guid("B5E2FFB9-7E26-4A7D-9306-736C3BB26F3C"), CoClass(typeof(CadFileClass))]
    public interface CadFile : ICadFile { }

    /// <summary>
    /// CadFiles, unlike CadFile above it, lists an event interface as a base, so only the
    /// collection exposes .NET events here.
    /// </summary>
    [ComImport, Guid("5E20C97D-64D7-4CBB-B6C6-E6096CA1C692"), CoClass(typeof(CadFilesClass))]
    public interface CadFiles : ICadFiles, _ICadFilesEvents_Event { }

    [ComImport, Guid("49F12FE2-532A-4EEA-8636-2D3650CE602A"), CoClass(typeof(CirclesClass))]
    public interface Circles : ICircles { }

    [ComImport, Guid("17ACD2ED-7655-46C2-B03C-2F95C1358E21"), CoClass(typeof(ComGraphicObjectsClass))]
    public interface ComGraphicObjects : IComGraphicObjects { }

    [ComImport, Guid("51E3AF7E-C263-4C68-8934-C002281B1013"), CoClass(typeof(ConfigurationClass))]
    public interface Configuration : IConfiguration { }

    [ComImport, Guid("FEC4E359-4265-4012-A1B0-1B132C23C531"), CoClass(typeof(ConfigurationPrintSetupClass))]
    public interface ConfigurationPrintSetup : IConfigurationPrintSetup { }

    [ComImport, Guid("F19B9B04-455A-48D7-B775-45B619C95F72"), CoClass(typeof(CurvatureParametersClass))]
    public interface CurvatureParameters : ICurvatureParameters { }

    [ComImport, Guid("28003C10-F53F-406C-9366-6969A25A04C7"), CoClass(typeof(CurveClass))]
    public interface Curve : ICurve { }

    /// <summary>
    /// Document joins IDualDocument with _IDocumentEvents_Event. This is the type
    /// Dimension.Document returns, so a document's events can be reached from any dimension object.
    /// </summary>
    [ComImport, Guid("E8F73F35-CA98-41CE-8EE7-570E9365EBF8"), CoClass(typeof(DocumentClass))]
    public interface Document : IDualDocument, _IDocumentEvents_Event { }

    [ComImport, Guid("ACEDE469-BEBA-4B5C-81FF-DAAF85E49003"), CoClass(typeof(DraftConicFeatureClass))]
    public interface DraftConicFeature : IDraftConicFeature { }

    [ComImport, Guid("ABC75F80-7045-4D6E-8BFF-DAE40E0D843D"), CoClass(typeof(DraftConicFeaturesClass))]
    public interface DraftConicFeatures : IDraftConicFeatures { }

    [ComImport, Guid("C8EB4EF7-F11B-43C3-B4BC-B11B8AB8EACC"), CoClass(typeof(EDM_MachineSetupClass))]
    public interface EDM_MachineSetup : IEDM_MachineSetup { }

    [ComImport, Guid("209B922B-0EB1-4E1F-9A38-F4272B49E752"), CoClass(typeof(FeatureChainsClass))]
    public interface FeatureChains : IFeatureChains { }

    [ComImport, Guid("00BC6023-A668-4D77-8E3C-B23A878DCF80"), CoClass(typeof(FeaturePtopClass))]
    public interface FeaturePtop : IFeaturePtop { }

    [ComImport, Guid("CCEB832D-886E-4C24-BB98-6392326A6A92"), CoClass(typeof(FeaturePtopsClass))]
    public interface FeaturePtops : IFeaturePtops { }

    /// <summary>
    /// FeatureRecognition and the memberless IFeatureRecognition declared further down carry the
    /// same Guid. A cast between them asks the object for one and the same interface id.
    /// </summary>
    [ComImport, Guid("7AB89936-46AC-46E6-803B-351D800FEFC3"), CoClass(typeof(FeatureRecognitionClass))]
    public interface FeatureRecognition : IFeatureRecognition { }

    [ComImport, Guid("7973FBC5-0796-4F77-BE66-2419F0EFA988"), CoClass(typeof(FeatureSetClass))]
    public interface FeatureSet : IFeatureSet { }

    [ComImport, Guid("64D64494-84C8-4699-A6D8-767270B3821D"), CoClass(typeof(FeatureSetsClass))]
    public interface FeatureSets : IFeatureSets { }

    [ComImport, Guid("588C8065-2906-4FD1-876C-68CC9519F088"), CoClass(typeof(FreeFormFeatureClass))]
    public interface FreeFormFeature : IFreeFormFeature { }

    [ComImport, Guid("9A26FB2A-3332-457E-BE60-6F7E4CC3965A"), CoClass(typeof(FreeFormFeaturesClass))]
    public interface FreeFormFeatures : IFreeFormFeatures { }

    [ComImport, Guid("AB4D5FF3-17FB-4AE6-9BBB-D2FE25A02693"), CoClass(typeof(GraphicObjectClass))]
    public interface GraphicObject : IGraphicObject { }

    [ComImport, Guid("4631990C-1845-4721-90B6-B0CDA3EE93A1"), CoClass(typeof(GraphicsArrayClass))]
    public interface GraphicsArray : IGraphicsArray { }

    [ComImport, Guid("E449A63A-468F-44F8-B179-ED15FE3DC42E"), CoClass(typeof(GraphicsCollectionClass))]
    public interface GraphicsCollection : IGraphicsCollection, _IGraphicEvents_Event { }

    [ComImport, Guid("BE358234-1792-44C0-A6DC-4AF800AF1268"), CoClass(typeof(GroupClass))]
    public interface Group : IGroup, _IGroupEvents_Event { }

    [ComImport, Guid("C7C99611-C9CE-4B48-BAC9-BC801D37D03A"), CoClass(typeof(GroupDisplayClass))]
    public interface GroupDisplay : IGroupDisplay { }

    [ComImport, Guid("840BDCE1-D13F-465E-83AE-3243C1FCEC8D"), CoClass(typeof(GUIClass))]
    public interface GUI : IGUI, _IGUIEvents_Event { }

    [ComImport, Guid("76760A7F-97F9-4023-A4D3-C1EF466117FB"), CoClass(typeof(HeadsClass))]
    public interface Heads : IHeads { }

    /// <summary>
    /// LatheMachineSetup and MillMachineSetup both take their events from
    /// _IMachineSetupEvents_Event. One handler written for that event interface's delegates can
    /// therefore be attached to either kind of setup.
    /// </summary>
    [ComImport, Guid("BFFBB58D-B8F5-4794-A3EF-216222C64C92"), CoClass(typeof(LatheMachineSetupClass))]
    public interface LatheMachineSetup : ILatheMachineSetup, _IMachineSetupEvents_Event { }

    [ComImport, Guid("5B3577CA-AB75-40AF-8FF1-9E0C9982EAEF"), CoClass(typeof(LayersClass))]
    public interface Layers : ILayers { }

    [ComImport, Guid("224538D4-5364-4995-A86B-949B439033F1"), CoClass(typeof(LeaderPointsClass))]
    public interface LeaderPoints : ILeaderPoints { }

    [ComImport, Guid("369F511A-A1E4-4260-8B87-6554279D3C09"), CoClass(typeof(LineClass))]
    public interface Line : ILine { }

    [ComImport, Guid("6CCC56DE-B23A-4C95-8AA6-7394A07542E8"), CoClass(typeof(LinesClass))]
    public interface Lines : ILines { }

    /// <summary>
    /// Shares its event base with LatheMachineSetup, but its default interface is
    /// IMillMachineSetup, so the two are still separate types for casts and `new`.
    /// </summary>
    [ComImport, Guid("2E0B5F80-83EF-4583-815C-AD241E98B19A"), CoClass(typeof(MillMachineSetupClass))]
    public interface MillMachineSetup : IMillMachineSetup, _IMachineSetupEvents_Event { }

    [ComImport, Guid("5C69DE6C-3FB6-4BA2-AC04-B628D6347DF6"), CoClass(typeof(NCCodeClass))]
    public interface NCCode : INCCode, _INCCodeEvents_Event { }

    [ComImport, Guid("36A546EB-0280-4BF4-89AB-968C9666B630"), CoClass(typeof(NCOutputClass))]
    public interface NCOutput : INCOutput { }

    [ComImport, Guid("AEA93889-657D-4403-9FC9-5EB83D788ACA"), CoClass(typeof(NCOutputsClass))]
    public interface NCOutputs : INCOutputs { }

    [ComImport, Guid("DD69EDA0-293A-416A-B801-4EAFEC44D434"), CoClass(typeof(OperationClass))]
    public interface Operation : IOperation { }

    /// <summary>
    /// Operations adds _IOperationEvents_Event, the same event interface that OperationsClass names
    /// in its ComSourceInterfaces attribute.
    /// </summary>
    [ComImport, Guid("FBBA7A9B-5916-46C5-AFAA-18FDCF6B59F2"), CoClass(typeof(OperationsClass))]
    public interface Operations : IOperations, _IOperationEvents_Event { }

    [ComImport, Guid("A14AFEC4-43D3-4604-BC13-C8010DEE744A"), CoClass(typeof(OutputWindowClass))]
    public interface OutputWindow : IOutputWindow { }

    [ComImport, Guid("364CB1C4-8CBC-4654-A1AB-E516E5DD2A87"), CoClass(typeof(PlaneClass))]
    public interface Plane : IPlane { }

    [ComImport, Guid("D06DC678-EB2A-4F5B-A0B2-363E355FECF3"), CoClass(typeof(PlanesClass))]
    public interface Planes : IPlanes { }

    [ComImport, Guid("FCB4C85E-3FEC-4849-A0D5-A29E9130507D"), CoClass(typeof(PMTabClass))]
    public interface PMTab : IPMTab { }

    [ComImport, Guid("4152E522-2B36-46DB-9BDF-F7C699225858"), CoClass(typeof(PMTabsClass))]
    public interface PMTabs : IPMTabs { }

    /// <summary>
    /// Point is the type that ArcClass and SegmentClass return from Extremity and PointAlong, and
    /// that both take in LengthAlong.
    /// </summary>
    [ComImport, Guid("F325553B-9037-4C99-B736-964A31DEA03A"), CoClass(typeof(PointClass))]
    public interface Point : IPoint { }

    [ComImport, Guid("6B5C1181-00AF-4815-A6CE-16F6BC1B87D9"), CoClass(typeof(PointsClass))]
    public interface Points : IPoints { }

    [ComImport, Guid("69C7DFAD-DC52-4E7C-9320-1F1D5AC2875C"), CoClass(typeof(ProjectManagerClass))]
    public interface ProjectManager : IProjectManager { }

    [ComImport, Guid("81CBD328-EE7A-4539-97D1-2AB80E0272E6"), CoClass(typeof(RuledFeatureClass))]
    public interface RuledFeature : IRuledFeature { }

    [ComImport, Guid("E7F0BB9C-79BC-4363-A892-59EF06DF66D2"), CoClass(typeof(RuledFeaturesClass))]
    public interface RuledFeatures : IRuledFeatures { }

    [ComImport, Guid("FAD7CC5E-6E60-4BA8-A013-5A8BF2AEC7C4"), CoClass(typeof(RulesManagerClass))]
    public interface RulesManager : IRulesManager { }

    [ComImport, Guid("DE29E857-A27A-40F9-9961-B094A31C03DF"), CoClass(typeof(SelectionSetClass))]
    public interface SelectionSet : ISelectionSet, _ISelectionSetEvents_Event { }

    [ComImport, Guid("1055CDA8-5BFD-40DB-A7BA-6AD82A8CEABF"), CoClass(typeof(SelectionSetsClass))]
    public interface SelectionSets : ISelectionSets { }

    [ComImport, Guid("409FD9E5-9807-4826-934D-8A668A359468"), CoClass(typeof(SimulationClass))]
    public interface Simulation : ISimulation, _ISimulationEvents_Event { }

    [ComImport, Guid("A9B73C12-5A6D-4144-854F-5359E7BDB8C2"), CoClass(typeof(SimulationSolidClass))]
    public interface SimulationSolid : ISimulationSolid { }

    [ComImport, Guid("106E9EC4-1CC2-48AC-887F-4A4033005496"), CoClass(typeof(SolidClass))]
    public interface Solid : ISolid { }

    [ComImport, Guid("9A7729E4-49FC-48DD-92AD-D5008B925976"), CoClass(typeof(SolidsClass))]
    public interface Solids : ISolids { }

    [ComImport, Guid("30B44A66-BFCB-4726-9142-175655B7AC5A"), CoClass(typeof(SolidWorksFileClass))]
    public interface SolidWorksFile : ISolidWorksFile { }

    [ComImport, Guid("A0CF3A4A-24F6-4905-9126-C8A2581339A4"), CoClass(typeof(SpindleClass))]
    public interface Spindle : ISpindle { }

    [ComImport, Guid("C7CC35CD-A784-431F-84B9-47E3995034B0"), CoClass(typeof(SpindlesClass))]
    public interface Spindles : ISpindles { }

    [ComImport, Guid("5F98EC29-7850-46D4-B86F-3B8BE8C3D8E0"), CoClass(typeof(StationsClass))]
    public interface Stations : IStations { }

    [ComImport, Guid("A9FBC204-8337-49FA-A27E-F97FFF7D50D3"), CoClass(typeof(SteadyRestsClass))]
    public interface SteadyRests : ISteadyRests { }

    [ComImport, Guid("F6727A9A-296E-4F61-9ADA-928895E126F4"), CoClass(typeof(StockAutomationClass))]
    public interface StockAutomation : IStockAutomation, _IStockAutomationEvents_Event { }

    [ComImport, Guid("C5721940-1D02-11D6-8330-0090275C8BEC"), CoClass(typeof(SyncClass))]
    public interface Sync : ISync { }

    [ComImport, Guid("118E50A7-F47D-401F-B552-791E3C65BD28"), CoClass(typeof(SyncCodesClass))]
    public interface SyncCodes : ISyncCodes { }

    [ComImport, Guid("83402AF0-15A3-4534-9652-6286D64FAA58"), CoClass(typeof(SyncsClass))]
    public interface Syncs : ISyncs, _ISyncsEvents_Event { }

    [ComImport, Guid("FFC3E10E-01A6-46CE-9E6A-7DA515BFBA42"), CoClass(typeof(TechnologyCuttingDatabaseClass))]
    public interface TechnologyCuttingDatabase : ITechnologyCuttingDatabase { }

    [ComImport, Guid("19B93A94-9401-4DBA-93C3-326967C6649E"), CoClass(typeof(ToolBarClass))]
    public interface ToolBar : IToolBar { }

    [ComImport, Guid("A10BBDE2-722F-4687-98A4-C6A6A675C3CA"), CoClass(typeof(ToolBarControlClass))]
    public interface ToolBarControl : IToolBarControl { }

    [ComImport, Guid("6368EAFE-ACE6-4D74-A55F-EF7356C80A21"), CoClass(typeof(ToolBarsClass))]
    public interface ToolBars : IToolBars { }

    [ComImport, Guid("31C51871-7256-486E-B83A-6026AB28041A"), CoClass(typeof(ToolPathClass))]
    public interface ToolPath : IToolPath { }

    [ComImport, Guid("91E140DE-00E2-469D-B294-D8795244878F"), CoClass(typeof(TurretsClass))]
    public interface Turrets : ITurrets { }

    [ComImport, Guid("E7BE0C21-A487-41A4-9A86-4D363098B346"), CoClass(typeof(UnknownElementClass))]
    public interface UnknownElement : IUnknownElement { }

    [ComImport, Guid("CCB3C0DB-BDCB-440A-B335-836EF98AFF95"), CoClass(typeof(VisualAttributeClass))]
    public interface VisualAttribute : IVisualAttribute { }

    [ComImport, Guid("4193520B-2C22-43A0-96A8-FE722136731A"), CoClass(typeof(VisualAttributesClass))]
    public interface VisualAttributes : IVisualAttributes { }

    [ComImport, Guid("5EA6E570-9CA8-4FA9-8ABE-EE03CBF6F1D8"), CoClass(typeof(WindowClass))]
    public interface Window : IWindow { }

    [ComImport, Guid("0426E912-B61D-42BF-AA6D-A4344CEFFECE"), CoClass(typeof(WindowsClass))]
    public interface Windows : IWindows { }

    [ComImport, Guid("83D594E5-4DC1-4E82-8B9E-4395D8D69CA5"), CoClass(typeof(WorkCoordinateClass))]
    public interface WorkCoordinate : IWorkCoordinate { }

    [ComImport, Guid("66DBC31B-F8B3-4F4E-98F3-197354D54BA2"), CoClass(typeof(WorkCoordinatesClass))]
    public interface WorkCoordinates : IWorkCoordinates { }

    /// <summary>
    /// `new Arc()` activates ArcClass by that class's Guid and returns it as this interface. Circle
    /// and Segment below follow the same pattern with CircleClass and SegmentClass.
    /// </summary>
    [ComImport, Guid("DA611C72-D3C6-4A2B-B16A-80562EEFF042"), CoClass(typeof(ArcClass))]
    public interface Arc : IArc { }

    [ComImport, Guid("28BCFD7E-13E9-466D-9A76-AC4355DFE335"), CoClass(typeof(CircleClass))]
    public interface Circle : ICircle { }

    [ComImport, Guid("F4C12C01-CCE2-408C-9B22-74A15219E02B"), CoClass(typeof(SegmentClass))]
    public interface Segment : ISegment { }

    [ComImport, Guid("A72E49FC-47E4-4B04-943F-1D4ABC7376C8"), CoClass(typeof(FeatureChainClass))]
    public partial interface FeatureChain { }

    /// <summary>
    /// Has the same Guid as FeatureRecognition above. With no members declared, it can only be
    /// held, passed or cast.
    /// </summary>
    [ComImport, Guid("7AB89936-46AC-46E6-803B-351D800FEFC3")]
    public interface IFeatureRecognition { }

    /// <summary>
    /// These interfaces declare no members. A reference of one of these types can be stored,
    /// compared, returned (as FixedCollinearAxis and GetRotaryMotionAxes return CustomMachineAxis)
    /// or cast, but no call can be made through it directly.
    /// </summary>
    [ComImport, Guid("4D9541EE-728E-4F4B-9487-DB7E82BD419A")]
    public interface CustomHexapodSolid { }

    [ComImport, Guid("2DCC0291-91D5-4FD6-ABA0-53FEE55E6646")]
    public interface CustomMachineAxis { }

    [ComImport, Guid("A4704C4A-34DF-4079-9BDC-A66A420AAD8F")]
    public interface CustomMachineSolid { }

    [ComImport, Guid("D7F6AA39-5992-4A3B-8283-3AB8CE7B4C49")]
    public interface CustomSpindleSolid { }

    [ComImport, Guid("B027F4BB-8372-4ACC-80F2-1B86E741C1E3")]
    public interface Head { }

    [ComImport, Guid("53E1A9ED-C5B7-4FB1-9528-489DAA7DFBF3")]
    public interface IHeadSpindleTurret { }

    [ComImport, Guid("7C309FE5-A6EF-42A4-AFFF-5D1EC710BAAC")]
    public partial interface Layer { }

    /// <summary>
    /// Note is what Notes.Add returns. Because nothing is declared on it, its members are reached
    /// only by casting to another interface or by late binding.
    /// </summary>
    [ComImport, Guid("8870716E-0BE0-4F1B-82D7-22032EB68B7E")]
    public interface Note { }

    [ComImport, Guid("121C7193-7106-4327-AE60-93A24C04549A")]
    public interface Station { }

    [ComImport, Guid("839246DA-CA60-4ADF-AB20-7CA41F2295F8")]
    public interface SteadyRest { }

    [ComImport, Guid("56B0E6A1-4CA6-4B7D-BD47-38A11E6B1F88")]
    public interface SyncCode { }

    [ComImport, Guid("DC0FC44D-8CC8-4420-9E63-D832CD14324A")]
    public interface Turret { }

    /// <summary>
    /// The dimension view of an annotation: the graphic object members of Leader and Hatch with
    /// the same DispIds, and the three arrow settings, whose DispIds no file gives.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("2E0E9098-B22D-4824-8924-FAD53E8DD7B4")]
    public interface Dimension : IGraphicObject
    {
        /// <summary>
        /// TypeName through FireProgrammableEvent repeat the IGraphicObject members in the same
        /// order with the same DispIds, so each keeps the vtable slot the native object expects.
        /// The arrow settings come after them.
        /// </summary>
        [DispId(11)]
        string TypeName { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] get; }
        /// <summary>
        /// Hidden from type library browsers by FHidden, yet still callable, and it still takes its
        /// slot in the order.
        /// </summary>
        [DispId(12)]
        uint Handle { [MethodImpl(MethodImplOptions.InternalCall), DispId(12), TypeLibFunc(TypeLibFuncFlags.FHidden)] get; }
        [DispId(13)]
        string Key { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] get; }
        /// <summary>
        /// The getter and setter share DispId 14. Both move an interface pointer, so the value is a
        /// reference to a native layer object rather than a copy of one.
        /// </summary>
        [DispId(14)]
        Layer Layer { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] get; [param: In, MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] set; }
        /// <summary>
        /// OLE_COLOR travels as an unsigned 32-bit value. Keeping uint means a color with the high
        /// bit set never reads back negative.
        /// </summary>
        [DispId(15), ComAliasName("stdole.OLE_COLOR")]
        uint Color { [return: ComAliasName("stdole.OLE_COLOR")] [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] get; [param: In, ComAliasName("stdole.OLE_COLOR")] [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] set; }
        /// <summary>
        /// Enums with no MarshalAs cross as 32-bit integers by default, which is the same wire form
        /// as the explicit I4 used on Notes.
        /// </summary>
        [DispId(16)]
        EspritConstants.espLineType LineType { [MethodImpl(MethodImplOptions.InternalCall), DispId(16)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall), DispId(16)] set; }
        [DispId(17)]
        Document Document { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), DispId(17)] get; }
        [DispId(18)]
        EspritConstants.espGraphicObjectType GraphicObjectType { [MethodImpl(MethodImplOptions.InternalCall), DispId(18)] get; }
        /// <summary>
        /// 0x6002000B is 1610743819 in decimal, the same DispId as Notes.Number. GetElement and
        /// SetElement follow at 0x6002000C and 0x6002000D, which are 1610743820 and 1610743821.
        /// </summary>
        [DispId(0x6002000B)]
        int Number { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000B), TypeLibFunc(TypeLibFuncFlags.FHidden)] get; }
        /// <summary>
        /// Ele must have room for 15 doubles. SizeConst fixes the count at 15, and Out lets the
        /// native side fill the caller's array.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000C)]
        void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        /// <summary>
        /// Sends 15 doubles in the same layout GetElement fills, so an array read by GetElement can
        /// be passed back here unchanged.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000D)]
        void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        /// <summary>
        /// A bool with no MarshalAs defaults to VARIANT_BOOL in COM interop, which matches the
        /// explicit VariantBool that Notes uses for Grouped.
        /// </summary>
        [DispId(19)]
        bool Grouped { [MethodImpl(MethodImplOptions.InternalCall), DispId(19)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall), DispId(19)] set; }
        [DispId(20)]
        EspritConstants.espLineWeight LineWeight { [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] set; }
        /// <summary>
        /// Returned as a bare IDispatch object, so its members are reached through late binding,
        /// for example dynamic or InvokeMember.
        /// </summary>
        [DispId(21)]
        object CustomProperties { [return: MarshalAs(UnmanagedType.IDispatch)] [MethodImpl(MethodImplOptions.InternalCall), DispId(21)] get; }
        [DispId(22)]
        string GuiTypeName { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall), DispId(22)] get; }
        /// <summary>
        /// A plain 32-bit index read from the native object. Nothing on this side relates it to a
        /// collection's bounds.
        /// </summary>
        [DispId(23)]
        int GraphicsCollectionIndex { [MethodImpl(MethodImplOptions.InternalCall), DispId(23)] get; }
        /// <summary>
        /// Also late-bound IDispatch, typed only as object.
        /// </summary>
        [DispId(24)]
        object ComGraphicObject { [return: MarshalAs(UnmanagedType.IDispatch)] [MethodImpl(MethodImplOptions.InternalCall), DispId(24)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
        void FireProgrammableEvent();
        /// <summary>
        /// The arrow settings use DispIds 101 to 103 and are declared last, so the base members
        /// above keep their slots. ArrowType crosses as a 32-bit enum value.
        /// </summary>
        [DispId(101)]
        EspritConstants.espArrowType ArrowType { [MethodImpl(MethodImplOptions.InternalCall), DispId(101)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall), DispId(101)] set; }
        /// <summary>
        /// ArrowHeight and ArrowWidth are plain doubles, each with a getter and setter on a single
        /// DispId.
        /// </summary>
        [DispId(102)]
        double ArrowHeight { [MethodImpl(MethodImplOptions.InternalCall), DispId(102)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall), DispId(102)] set; }
        [DispId(103)]
        double ArrowWidth { [MethodImpl(MethodImplOptions.InternalCall), DispId(103)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall), DispId(103)] set; }
    }

    [ComImport, Guid("0ED3C4BC-3F70-4D7A-B415-FE25F85B8A47"), ClassInterface((short) 0), TypeLibType((short) 2)]
    public partial class FeatureChainClass : FeatureChain
    {
    }

    [ComImport, Guid("7D7FA276-0BAD-47FD-81A9-A7FE492C8B05"), ClassInterface((short) 0), TypeLibType((short) 2)]
    public partial class ArcClass : IArc, Arc
    {
        /// <summary>
        /// TypeLibFunc 0x40 equals 64, the hidden flag. SegmentClass writes the same value in
        /// decimal. GetElement and SetElement use the same DispIds as on Dimension.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000C), TypeLibFunc((short) 0x40)]
        public virtual extern void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000D), TypeLibFunc((short) 0x40)]
        public virtual extern void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        /// <summary>
        /// FireProgrammableEvent keeps DispId 25 on ArcClass, CircleClass and SegmentClass alike,
        /// so late-bound calls to it use one id for all three.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
        public virtual extern void FireProgrammableEvent();
        /// <summary>
        /// The enum argument chooses an end and the result is a Point. This member is DispId 112
        /// here but 106 on SegmentClass, so late-bound callers must look up the id for each object
        /// type rather than reuse one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(112)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Point Extremity([In] EspritConstants.espExtremityType ExtModif);
        /// <summary>
        /// Takes no arguments and returns nothing. It is DispId 116 here and 108 on SegmentClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(116)]
        public virtual extern void Reverse();
        /// <summary>
        /// Takes a length as a double and returns a Point. It is DispId 117 here and 109 on
        /// SegmentClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(117)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Point PointAlong([In] double Length);
        /// <summary>
        /// Goes the other way from PointAlong: it takes a Point, passed as an interface pointer,
        /// and returns a double. It is DispId 121 here and 110 on SegmentClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(121)]
        public virtual extern double LengthAlong([In, MarshalAs(UnmanagedType.Interface)] Point Pt);
    }

    [ComImport, Guid("4D026DC2-3783-470A-9333-B5325EE13022"), ClassInterface((short) 0), TypeLibType((short) 2)]
    public partial class CircleClass : ICircle, Circle
    {
        /// <summary>
        /// CircleClass repeats the hidden element pair with the same DispIds and the same 15-double
        /// array as ArcClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000C), TypeLibFunc((short) 0x40)]
        public virtual extern void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000D), TypeLibFunc((short) 0x40)]
        public virtual extern void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
        public virtual extern void FireProgrammableEvent();
    }

    [ComImport, Guid("1935810D-3E12-4416-B834-6D1678DCA68F"), ClassInterface((short) 0), TypeLibType((short) 2)]
    public partial class SegmentClass : ISegment, Segment
    {
        /// <summary>
        /// The DispIds are written in decimal here. 1610743820 is 0x6002000C and 1610743821 is
        /// 0x6002000D, the same ids ArcClass uses.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743820), TypeLibFunc((short) 64)]
        public virtual extern void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743821), TypeLibFunc((short) 64)]
        public virtual extern void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
        public virtual extern void FireProgrammableEvent();
        /// <summary>
        /// The explicit I4 on the enum, and R8 on PointAlong's double, spell out the default
        /// marshalling. These calls therefore cross the boundary the same way as the matching
        /// ArcClass calls, though under different DispIds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(106)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Point Extremity([In, MarshalAs(UnmanagedType.I4)] EspritConstants.espExtremityType ExtModif);
        /// <summary>
        /// DispId 108, compared with 116 for Reverse on ArcClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(108)]
        public virtual extern void Reverse();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(109)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Point PointAlong([In, MarshalAs(UnmanagedType.R8)] double Length);
        /// <summary>
        /// The Point is sent as an interface pointer and the result comes back as a double, under
        /// DispId 110 rather than ArcClass's 121.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(110)]
        public virtual extern double LengthAlong([In, MarshalAs(UnmanagedType.Interface)] Point Pt);
    }
}
