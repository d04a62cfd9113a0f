// Stand-in for the CAM host program (part of stubs/EspritHost): the document's TechnologyUtility,
// the technologies it creates and the tools of the tool table. A technology is a list of
// parameters, each with a name, caption, CL code and value; its typed properties (OperationName,
// ToolID, CustomSetting2, SpindleSpeedRPM, ...) read and write the parameter of that name, so the
// add-in finds by caption what it sets by property. Only the members the add-in calls are stood in;
// the others fail loudly.
namespace EspritHost
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Linq;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EspritConstants;
    using EspritTechnology;

    static class StandIn
    {
        public static Exception Missing([CallerMemberName] string member = null) =>
            new NotImplementedException("The host stand-in does not stand in " + member);
    }

    class HostTechnologyUtility : TechnologyUtilityClass
    {
        public override ITechnology CreateTechnology(espTechnologyType TechType, espUnitType Unit) => HostTechnology.Create(TechType, Unit);

        /// <summary>
        /// Asks the add-in to edit the technology, as a double-click on its operation does; returns
        /// whether a handler took it over.
        /// </summary>
        public bool Edit(object technology)
        {
            bool handled = false;
            int result = 0;
            OnEdit?.Invoke(technology, default(espTechEditType), ref handled, ref result);
            return handled;
        }

        /// <summary>
        /// Before the host rebuilds the operation of this technology.
        /// </summary>
        public void BeforeRebuild(object technology) => OnBeforeRebuild?.Invoke(technology);

        /// <summary>
        /// Before the host calculates the operation's tool path; returns whether a handler built
        /// it instead (Override).
        /// </summary>
        public bool BeforeCalculation(Esprit.Operation operation)
        {
            bool handled = false;
            OnBeforeCalculation?.Invoke(operation, ref handled);
            return handled;
        }

#pragma warning disable CS0067
        public override event _ITechnologyUtilityEvents_OnEditEventHandler OnEdit;
        public override event _ITechnologyUtilityEvents_OnShutdownEventHandler OnShutdown;
        public override event _ITechnologyUtilityEvents_OnBeforeRebuildEventHandler OnBeforeRebuild;
        public override event _ITechnologyUtilityEvents_OnInitializeCompleteEventHandler OnInitializeComplete;
        public override event _ITechnologyUtilityEvents_OnBeforeCalculationEventHandler OnBeforeCalculation;
        public override event _ITechnologyUtilityEvents_ActionEventHandler Action;
#pragma warning restore CS0067
    }

    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostParameter : Parameter
    {
        public HostParameter(string name, int clCode, espTechnologyCodeType codeType, object value)
        {
            Name = Caption = name;
            ClCode = clCode;
            TechnologyCodeType = codeType;
            Value = value;
        }

        public object Value { get; set; }
        public bool Hidden { get; set; }
        public string Caption { get; set; }
        public string Name { get; }
        public int ClCode { get; }
        public espTechnologyCodeType TechnologyCodeType { get; }

        uint IParameter.Foreground { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        uint IParameter.Background { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        bool IParameter.Locked { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        bool IParameter.Modified { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        bool IParameter.Reserved { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        string IParameter.Expression { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        espEditControlType IParameter.EditMode => throw StandIn.Missing();
        bool IParameter.HasUnit => throw StandIn.Missing();
        espTechItemSourceType IParameter.Source { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        bool IParameter.HasDigitizeButton { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        bool IParameter.UserAdded => throw StandIn.Missing();
        void IParameter.FireOnModify() => throw StandIn.Missing();
        int IParameter.Flag => throw StandIn.Missing();
        bool IParameter.FromFile { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        object IParameter.ValueNoEvent { set => throw StandIn.Missing(); }
        bool IParameter.LockValue { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        string IParameter.Group => throw StandIn.Missing();
        string IParameter.SubGroup => throw StandIn.Missing();
        ParamStruct IParameter.ParameterData { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        bool IParameter.InternalLocked => throw StandIn.Missing();
        bool IParameter.CopyDifferentFlag { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
    }

    /// <summary>
    /// A technology of one type: its parameters are those of ITechnology the add-in sets
    /// (OperationName, ToolID, CustomSetting2/3) and the typed properties of its interface, then
    /// whatever AddClCode adds. Item takes an index from 1, or a name or caption.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostTechnology : Technology
    {
        static readonly Dictionary<espTechnologyType, Type> Kinds = new Dictionary<espTechnologyType, Type>
        {
            [espTechnologyType.espTechMillPocket2] = typeof(HostTechMillPocket2),
            [espTechnologyType.espTechMill2DRestMaterial] = typeof(HostTechMill2DRestMaterial),
            [espTechnologyType.espTechLatheMillRestMaterial] = typeof(HostTechLatheMillRestMaterial),
            [espTechnologyType.espTechMill3DRough] = typeof(HostTechMill3DRough),
            [espTechnologyType.espTechLatheMill3DRough] = typeof(HostTechLatheMill3DRough),
            [espTechnologyType.espTechLatheMillPocket2] = typeof(HostTechLatheMillPocket2),
            [espTechnologyType.espTechMillWrapPocket] = typeof(HostTechMillWrapPocket),
            [espTechnologyType.espTechMillWrapFacePocket] = typeof(HostTechMillWrapFacePocket),
            [espTechnologyType.espTechMillWrapContour] = typeof(HostTechMillWrapContour),
            [espTechnologyType.espTechLatheMillWrapFacePocket] = typeof(HostTechLatheMillWrapFacePocket),
            [(espTechnologyType)155] = typeof(HostToolMillEndMill),
            [(espTechnologyType)163] = typeof(HostToolMillBullNose),
            [(espTechnologyType)264] = typeof(HostToolMillBallMill),
        };

        static readonly string[] Common = { "OperationName", "ToolID", "CustomSetting2", "CustomSetting3" };

        readonly List<HostParameter> parameters = new List<HostParameter>();

        public static HostTechnology Create(espTechnologyType type, espUnitType unit)
        {
            // Only the technology and tool types listed in Kinds can be created here; any other
            // type ends in ArgumentException, while the host's TechnologyUtility creates many more
            // kinds of technology than this set.
            if (!Kinds.TryGetValue(type, out Type kind)) throw new ArgumentException("The host stand-in has no technology of type " + (int)type);
            var technology = (HostTechnology)Activator.CreateInstance(kind);
            technology.TechnologyType = type;
            technology.Unit = unit;
            int clCode = 1;
            foreach (var property in kind.GetInterfaces().Where(i => i.Namespace == "EspritTechnology" && i.Name.StartsWith("T") && i.Name != "Technology" && i.Name != "Tool").SelectMany(i => i.GetProperties()))
                technology.parameters.Add(new HostParameter(property.Name, clCode++, default(espTechnologyCodeType),
                    property.PropertyType.IsValueType ? Activator.CreateInstance(property.PropertyType) : null));
            foreach (string name in kind.Name.StartsWith("HostTool") ? new[] { "ToolID", "ToolUnit", "SpindleDirection", "TurretID" } : Common)
                technology.parameters.Add(new HostParameter(name, clCode++, default(espTechnologyCodeType), name == "ToolID" || name == "OperationName" ? "" : (object)0));
            return technology;
        }

        public espTechnologyType TechnologyType { get; private set; }
        public espUnitType Unit { get; private set; }
        public string Name { get; set; } = "";
        public int Count => parameters.Count;

        HostParameter Find(object index) => index is string name
            ? parameters.FirstOrDefault(p => p.Name == name || p.Caption == name)
            : parameters[Convert.ToInt32(index) - 1];

        public Parameter Item(object Index) => Find(Index) ?? throw new ArgumentException("No parameter " + Index);

        public void AddClCode(int ClCode, espTechnologyCodeType CodeType, string Name) =>
            parameters.Add(new HostParameter(Name, ClCode, CodeType, (int)CodeType == 3 ? "" : (object)0));

        public IEnumerator GetEnumerator() => parameters.GetEnumerator();

        protected T Get<T>([CallerMemberName] string name = null)
        {
            object value = ((HostParameter)Item(name)).Value;
            return typeof(T).IsEnum ? (T)Enum.ToObject(typeof(T), Convert.ToInt32(value))
                : typeof(T) == typeof(object) ? (T)value : (T)Convert.ChangeType(value, typeof(T));
        }

        protected void Set(object value, [CallerMemberName] string name = null) => ((HostParameter)Item(name)).Value = value;

        // Typed properties of the technology and tool interfaces, each the parameter of its name.
        public string OperationName { get => Get<string>(); set => Set(value); }
        public string ToolID { get => Get<string>(); set => Set(value); }
        public double CustomSetting2 { get => Get<double>(); set => Set(value); }
        public string Comment { get => Get<string>(); set => Set(value); }
        public int CutterCompNC { get => Get<int>(); set => Set(value); }
        public int FinishCutterCompNC { get => Get<int>(); set => Set(value); }
        public int FinishOffsetRegisterNC { get => Get<int>(); set => Set(value); }
        public int FinishOffsetRegisterValue { get => Get<int>(); set => Set(value); }
        public int OffsetRegisterNC { get => Get<int>(); set => Set(value); }
        public int OffsetRegisterValue { get => Get<int>(); set => Set(value); }
        public int SpindleSpeedRPM { get => Get<int>(); set => Set(value); }
        public int SpindleSpeedSPM { get => Get<int>(); set => Set(value); }
        public double XYFeedratePM { get => Get<double>(); set => Set(value); }
        public double XYFeedratePT { get => Get<double>(); set => Set(value); }
        public double ZFeedratePM { get => Get<double>(); set => Set(value); }
        public double ZFeedratePT { get => Get<double>(); set => Set(value); }
        public double MaximumFeedratePM { get => Get<double>(); set => Set(value); }
        public double MaximumFeedratePT { get => Get<double>(); set => Set(value); }
        public object TypeOfCut { get => Get<object>(); set => Set(value); }
        public bool UseFeedSpeedKB { get => Get<bool>(); set => Set(value); }
        public bool CylindricalInterpolation { get => Get<bool>(); set => Set(value); }
        public bool OffsetToolRadius { get => Get<bool>(); set => Set(value); }
        public bool PolarInterpolation { get => Get<bool>(); set => Set(value); }
        public double Tolerance { get => Get<double>(); set => Set(value); }
        public espWrapDiameterSide TypeOfWork { get => Get<espWrapDiameterSide>(); set => Set(value); }
        public double WorkingDiameter { get => Get<double>(); set => Set(value); }
        public int HeadID { get => Get<int>(); set => Set(value); }
        public int SpindleID { get => Get<int>(); set => Set(value); }
        public int TurretID { get => Get<int>(); set => Set(value); }
        public double TopZLimit { get => Get<double>(); set => Set(value); }
        public double BottomZLimit { get => Get<double>(); set => Set(value); }
        public double IncrementalDepth { get => Get<double>(); set => Set(value); }
        public double StepOver { get => Get<double>(); set => Set(value); }
        public double ToolDiameter { get => Get<double>(); set => Set(value); }
        public int NumberOfFlutes { get => Get<int>(); set => Set(value); }
        public double ToolRadius { get => Get<double>(); set => Set(value); }
        public espUnitType ToolUnit { get => Get<espUnitType>(); set => Set(value); }
        public espSpindleDirection SpindleDirection { get => Get<espSpindleDirection>(); set => Set(value); }

        void ITechnology.Defaults(espUnitType Unit) => throw StandIn.Missing();
        void ITechnology.ClearModified() => throw StandIn.Missing();
        bool ITechnology.AnyModified() => throw StandIn.Missing();
        void ITechnology.Open(string File) => throw StandIn.Missing();
        void ITechnology.Save(string File) => throw StandIn.Missing();
        void ITechnology.CopyTo(ITechnology Destination, bool WithEvents) => throw StandIn.Missing();
        bool ITechnology.HasClCode(object ClCode) => throw StandIn.Missing();
        ITechnology ITechnology.Duplicate() => throw StandIn.Missing();
        stdole.IPictureDisp ITechnology.Icon(bool IsDirty, int size) => throw StandIn.Missing();
        void ITechnology.SetComboStrings(object NameOrIndex1, ref Array pBstrArray) => throw StandIn.Missing();
        void ITechnology.AddComboString(object NameOrIndex1, string Bstr) => throw StandIn.Missing();
        void ITechnology.FireOnLoadTool(int ClCode) => throw StandIn.Missing();
        void ITechnology.RemoveComboString(object NameOrIndex1, string Bstr) => throw StandIn.Missing();
        stdole.IPictureDisp ITechnology.GetPicture(espTechnologyPictureType PicType) => throw StandIn.Missing();
        Array ITechnology.GetParameters(object aVal) => throw StandIn.Missing();
        void ITechnology.SetParameters(ref Array ppParamStructArray) => throw StandIn.Missing();
        void ITechnology.RemoveClCode(object ClCode) => throw StandIn.Missing();
        void ITechnology.UpdateVersion() => throw StandIn.Missing();
        string ITechnology.SaveToString() => throw StandIn.Missing();
        void ITechnology.OpenFromString(string ProcessString) => throw StandIn.Missing();
    }

    public class HostTechMillPocket2 : HostTechnology, TechMillPocket2 { }
    public class HostTechMill2DRestMaterial : HostTechnology, TechMill2DRestMaterial { }
    public class HostTechLatheMillRestMaterial : HostTechnology, TechLatheMillRestMaterial { }
    public class HostTechMill3DRough : HostTechnology, TechMill3DRough { }
    public class HostTechLatheMill3DRough : HostTechnology, TechLatheMill3DRough { }
    public class HostTechLatheMillPocket2 : HostTechnology, TechLatheMillPocket2 { }
    public class HostTechMillWrapPocket : HostTechnology, TechMillWrapPocket { }
    public class HostTechMillWrapFacePocket : HostTechnology, TechMillWrapFacePocket { }
    public class HostTechMillWrapContour : HostTechnology, TechMillWrapContour { }
    public class HostTechLatheMillWrapFacePocket : HostTechnology, TechLatheMillWrapFacePocket { }

    /// <summary>
    /// A mill tool: a technology of a tool type whose parameters are its typed properties.
    /// </summary>
    public abstract class HostTool : HostTechnology, Tool
    {
        espCoolantType ITool.Coolant { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        object ITool.CustomProperties => throw StandIn.Missing();
        int ITool.SimulationColor { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        string ITool.ToolMaterial { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        int ITool.ToolNumber { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        espToolType ITool.ToolStyle { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.XTCLocation { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.YTCLocation { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.ZTCLocation { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.ToolShiftZ { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.ToolShiftX { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.ToolShiftY { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.CustomSetting1 { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.CustomSetting3 { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.CustomSetting4 { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.CustomSetting5 { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.CustomSetting6 { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.CustomSetting7 { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.CustomSetting8 { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.CustomSetting9 { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        double ITool.CustomSetting10 { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        int ITool.StationID { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        espToolChangeMovementType ITool.XTCMovement { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        espToolChangeMovementType ITool.YTCMovement { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        espToolChangeMovementType ITool.ZTCMovement { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
    }

    public class HostToolMillEndMill : HostTool, ToolMillEndMill { }
    public class HostToolMillBullNose : HostTool, ToolMillBullNose { }
    public class HostToolMillBallMill : HostTool, ToolMillBallMill { }
}
