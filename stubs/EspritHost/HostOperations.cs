// Stand-in for the CAM host program (part of stubs/EspritHost): the document's operations, each
// with its technology, feature, custom properties, rebuild flags and tool path (a list of tool-path
// items), and the machine setups and simulation the add-in reads. Operations are plain objects, as
// the add-in reads some of their members late bound.
namespace EspritHost
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Linq;
    using System.Runtime.InteropServices;
    using EspritConstants;

    class HostOperations : Esprit.OperationsClass
    {
        readonly HostDocument document;
        readonly List<HostOperation> operations = new List<HostOperation>();

        public HostOperations(HostDocument document) => this.document = document;

        /// <summary>
        /// An operation was added, removed or moved, or its tool path closed: the window's tree
        /// and view show it.
        /// </summary>
        internal void OnChanged() => document.NotifyChanged();

        internal IReadOnlyList<HostOperation> List => operations;

        /// <summary>
        /// A new operation of the technology on the feature (a chain with other chains in
        /// vOptArg, or a feature set), named after the technology's OperationName; its tool path
        /// is empty until the add-in fills it.
        /// </summary>
        public override Esprit.Operation Add(object pITechnology, Esprit.IGraphicObject pIFeature, object vOptArg)
        {
            var technology = (EspritTechnology.Technology)pITechnology;
            var operation = new HostOperation(this, document, technology, pIFeature);
            operations.Add(operation);
            OnChanged();
            return operation;
        }

        public override void Remove(object Index)
        {
            operations.RemoveAt(Convert.ToInt32(Index) - 1);
            OnChanged();
        }

        /// <summary>
        /// Moves the operations given before (or after) the one now at Position, counted from 1;
        /// past the end they go last.
        /// </summary>
        public override void Reorder(ref Array Ops, int Position, bool InsertBefore)
        {
            var moved = Ops.Cast<HostOperation>().ToList();
            HostOperation target = Position >= 1 && Position <= operations.Count ? operations[Position - 1] : null;
            operations.RemoveAll(moved.Contains);
            int at = target == null || moved.Contains(target) ? operations.Count : operations.IndexOf(target) + (InsertBefore ? 0 : 1);
            operations.InsertRange(Math.Min(at, operations.Count), moved);
            OnChanged();
        }

        public override IEnumerator GetEnumerator() => operations.ToList().GetEnumerator();
        public override int Count => operations.Count;
        public override Esprit.Operation this[int Index] => operations[Index - 1];
        public override bool BatchMode { get; set; }
    }

    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostOperation : Esprit.Operation, Esprit.GraphicObject
    {
        readonly HostOperations operations;
        readonly HostDocument document;
        readonly HostCustomProperties customProperties = new HostCustomProperties();

        internal HostOperation(HostOperations operations, HostDocument document, EspritTechnology.Technology technology, Esprit.IGraphicObject feature)
        {
            this.operations = operations;
            this.document = document;
            Technology = technology;
            Feature = new HostFeature(document, feature);
            Key = document.NewKey();
            Name = string.IsNullOrEmpty(technology.OperationName) ? "Operation " + Key : technology.OperationName;
            ToolPath = new HostToolPath(operations);
        }

        public espGraphicObjectType GraphicObjectType => espGraphicObjectType.espOperation;
        public string Key { get; }
        public string Name { get; set; }
        public object Technology { get; }
        public Esprit.Document Document => document;
        public Esprit.IFeature Feature { get; }
        public EspritProperties.CustomProperties CustomProperties => customProperties;
        public Esprit.ToolPath ToolPath { get; }
        public bool NeedsRebuild { get; set; }
        public bool NeedsPartialRebuild { get; set; }
        public bool Rebuildable { get; set; } = true;
        public bool SuppressRebuildOnModify { get; set; }
        public bool Suppress { get; set; }
        public bool Visible { get; set; } = true;
        public espLineWeight LineWeight { get; set; }
        public bool Grouped { get => document.IsGrouped(this); set => document.SetGrouped(this, value); }

        public void MakeDirty()
        {
            NeedsRebuild = true;
            operations.OnChanged();
        }

        public int GraphicsCollectionIndex => throw StandIn.Missing();
        public Esprit.Layer Layer { get => throw StandIn.Missing(); set => throw StandIn.Missing(); }
        void Esprit.IGraphicObject.GetElement(double[] Ele) => throw StandIn.Missing();
        void Esprit.IGraphicObject.SetElement(double[] Ele) => throw StandIn.Missing();
        void Esprit.IGraphicObject.FireProgrammableEvent() => throw StandIn.Missing();
        void Esprit.IOperation.GetElement(double[] Ele) => throw StandIn.Missing();
        void Esprit.IOperation.SetElement(double[] Ele) => throw StandIn.Missing();
        void Esprit.IOperation.FireProgrammableEvent() => throw StandIn.Missing();
        void Esprit.IOperation.Add(Esprit.Operation ChildpOperation) => throw StandIn.Missing();
        void Esprit.IOperation.Remove(int Index) => throw StandIn.Missing();
        IEnumerator Esprit.IOperation.GetEnumerator() => throw StandIn.Missing();
        IEnumerator IEnumerable.GetEnumerator() => throw StandIn.Missing();
        void Esprit.IOperation.Rebuild() => throw StandIn.Missing();
        Esprit.RotaryAngleSolutions Esprit.IOperation.GetRotaryAngleSolutions() => throw StandIn.Missing();
        void Esprit.IOperation.Reexecute() => throw StandIn.Missing();
        void Esprit.IOperation.GetEDMSimulationFile(out string pFileName1, out string pFileName2) => throw StandIn.Missing();
        espGuiReturnVal Esprit.IOperation.EditTechnology() => throw StandIn.Missing();
        Esprit.FeatureChain Esprit.IOperation.GetStartTurningProfile() => throw StandIn.Missing();
        Esprit.FeatureChain Esprit.IOperation.GetEndTurningProfile() => throw StandIn.Missing();
        void Esprit.IOperation.FixCollinearAxis(object Axis, espCollinearAxisMode Mode, double Position) => throw StandIn.Missing();
        espCollinearAxisMode Esprit.IOperation.CollinearAxisMode(object Axis) => throw StandIn.Missing();
        double Esprit.IOperation.CollinearAxisPosition(object Axis) => throw StandIn.Missing();
        Esprit.CustomMachineAxis Esprit.IOperation.FixedCollinearAxis(int Index) => throw StandIn.Missing();
        void Esprit.IOperation.InsertTechnology(int ToolPathIndex, object Technology) => throw StandIn.Missing();
        object Esprit.IOperation.get_InsertTechnologyItem(int InsertTechnologyIndex) => throw StandIn.Missing();
        void Esprit.IOperation.RemoveInsertTechnology(int InsertTechnologyIndex) => throw StandIn.Missing();
        void Esprit.IOperation.PartialRebuild() => throw StandIn.Missing();
        int Esprit.IOperation.FixedCollinearAxisCount() => throw StandIn.Missing();
        bool Esprit.IOperation.GetStartStock(out Array pStartStockSimFiles) => throw StandIn.Missing();
        bool Esprit.IOperation.GetEndStock(out Array pEndStockSimFiles) => throw StandIn.Missing();
        Array Esprit.IOperation.GetRotaryAxes() => throw StandIn.Missing();
        bool Esprit.IOperation.GetRotaryAxisFixed(object Axis) => throw StandIn.Missing();
        double Esprit.IOperation.GetRotaryAxisPosition(object Axis) => throw StandIn.Missing();
        void Esprit.IOperation.SetRotaryAxisPosition(object Axis, double Pos) => throw StandIn.Missing();
        void Esprit.IOperation.GetRotaryMotionAxes(out Esprit.CustomMachineAxis pAxis1, out Esprit.CustomMachineAxis pAxis2) => throw StandIn.Missing();
        void Esprit.IOperation.SetRotaryMotionAxes(object Axis1, object Axis2) => throw StandIn.Missing();
        Array Esprit.IOperation.GetLinearAxes() => throw StandIn.Missing();
    }

    /// <summary>
    /// An operation's feature (a chain, a set or a free-form feature) as the add-in reads it: its
    /// place in the graphics collection and its name.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostFeature : Esprit.IFeature
    {
        readonly HostDocument document;
        readonly Esprit.IGraphicObject feature;

        internal HostFeature(HostDocument document, Esprit.IGraphicObject feature)
        {
            this.document = document;
            this.feature = feature;
        }

        public int GraphicsCollectionIndex => document.IndexOf(feature);
        public espGraphicObjectType GraphicObjectType => feature.GraphicObjectType;
        public string Key => feature.Key;
        public bool Grouped { get => feature.Grouped; set => feature.Grouped = value; }
        public Esprit.Layer Layer { get => feature.Layer; set => feature.Layer = value; }

        public string Name
        {
            get => View.Is<HostFeatureSet>(feature) ? ((Esprit.FeatureSet)feature).Name
                : View.Is<HostFreeFormFeature>(feature) ? ((Esprit.FreeFormFeature)feature).Name : ((Esprit.FeatureChain)feature).Name;
            set
            {
                if (View.Is<HostFeatureSet>(feature)) ((Esprit.FeatureSet)feature).Name = value;
                else if (View.Is<HostFreeFormFeature>(feature)) ((Esprit.FreeFormFeature)feature).Name = value;
                else ((Esprit.FeatureChain)feature).Name = value;
            }
        }

        void Esprit.IGraphicObject.GetElement(double[] Ele) => throw StandIn.Missing();
        void Esprit.IGraphicObject.SetElement(double[] Ele) => throw StandIn.Missing();
        void Esprit.IGraphicObject.FireProgrammableEvent() => throw StandIn.Missing();
        void Esprit.IFeature.GetElement(double[] Ele) => throw StandIn.Missing();
        void Esprit.IFeature.SetElement(double[] Ele) => throw StandIn.Missing();
        void Esprit.IFeature.FireProgrammableEvent() => throw StandIn.Missing();
    }

    /// <summary>
    /// An operation's tool path: items counted from 1. Insert puts an item before the one at Index
    /// (past the end: last). The host keeps each item's geometry (point, segment, arc or helical
    /// complex arc) as numbers, since the add-in refills one object for every move, and makes a new
    /// object of them for each ItemCopy; it also keeps the points the view draws.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostToolPath : Esprit.ToolPath
    {
        readonly HostOperations operations;
        readonly List<Esprit.ToolPathItem> items = new List<Esprit.ToolPathItem>();
        readonly List<double[]> shapes = new List<double[]>();
        readonly List<List<double[]>> points = new List<List<double[]>>();

        internal HostToolPath(HostOperations operations) => this.operations = operations;

        /// <summary>The points of each item's move, in order, for the view.</summary>
        internal IReadOnlyList<List<double[]>> Points => points;

        internal IReadOnlyList<Esprit.ToolPathItem> Items => items;

        static double[] Xyz(EspritGeometryBase.IComPoint p) => new[] { p.X, p.Y, p.Z };
        static double[] Xyz(EspritGeometryBase.IComVector v) => new[] { v.X, v.Y, v.Z };

        // The numbers of a shape: its kind (1 point, 2 segment, 3 arc, 4 complex arc), then
        // point: x y z; segment: start, end; arc: centre, U, V, radius, start and end angle;
        // complex arc: centre, U, V, major and minor radius, start and end parameter, delta Z.
        static double[] Shape(object data)
        {
            switch (data)
            {
                case EspritGeometryBase.IComPoint p: return new double[] { 1 }.Concat(Xyz(p)).ToArray();
                case EspritGeometryBase.IComSegment s: return new double[] { 2 }.Concat(Xyz(s.StartPoint)).Concat(Xyz(s.EndPoint)).ToArray();
                case EspritGeometryBase.IComArc a:
                    return new double[] { 3 }.Concat(Xyz(a.CenterPoint)).Concat(Xyz(a.U)).Concat(Xyz(a.V))
                        .Concat(new[] { a.Radius, a.StartAngle, a.EndAngle }).ToArray();
                case EspritGeometry.IComComplexArc c:
                    return new double[] { 4 }.Concat(Xyz(c.CenterPoint)).Concat(Xyz(c.U)).Concat(Xyz(c.V))
                        .Concat(new[] { c.MajorRadius, c.MinorRadius, c.StartParameter, c.EndParameter, c.DeltaZ }).ToArray();
                default: return null;
            }
        }

        static object Geometry(double[] v)
        {
            switch (v?[0])
            {
                case 1:
                    var point = new EspritGeometry.ComPointClass();
                    point.SetXyz(v[1], v[2], v[3]);
                    return point;
                case 2:
                    var segment = new EspritGeometry.ComSegmentClass();
                    segment.StartPoint.SetXyz(v[1], v[2], v[3]);
                    segment.EndPoint.SetXyz(v[4], v[5], v[6]);
                    return segment;
                case 3:
                    var arc = new EspritGeometry.ComArcClass();
                    arc.CenterPoint.SetXyz(v[1], v[2], v[3]);
                    arc.U.SetXyz(v[4], v[5], v[6]);
                    arc.V.SetXyz(v[7], v[8], v[9]);
                    arc.Radius = v[10];
                    arc.StartAngle = v[11];
                    arc.EndAngle = v[12];
                    return arc;
                case 4:
                    var helix = new EspritGeometry.ComComplexArcClass();
                    helix.CenterPoint.SetXyz(v[1], v[2], v[3]);
                    helix.U.SetXyz(v[4], v[5], v[6]);
                    helix.V.SetXyz(v[7], v[8], v[9]);
                    helix.MajorRadius = v[10];
                    helix.MinorRadius = v[11];
                    helix.StartParameter = v[12];
                    helix.EndParameter = v[13];
                    helix.DeltaZ = v[14];
                    return helix;
                default: return null;
            }
        }

        /// <summary>
        /// The points along a shape: its point, the segment's ends, or the arc swept in steps of
        /// at most 5 degrees (centre + a cos t U + b sin t V, rising delta Z along W = U x V).
        /// </summary>
        static List<double[]> Along(double[] v)
        {
            var along = new List<double[]>();
            if (v == null) return along;
            if (v[0] <= 2)
            {
                for (int i = 1; i < v.Length; i += 3) along.Add(new[] { v[i], v[i + 1], v[i + 2] });
                return along;
            }
            bool helix = v[0] == 4;
            double a = v[10], b = helix ? v[11] : a, t0 = v[helix ? 12 : 11], t1 = v[helix ? 13 : 12], dz = helix ? v[14] : 0;
            double[] w = { v[5] * v[9] - v[6] * v[8], v[6] * v[7] - v[4] * v[9], v[4] * v[8] - v[5] * v[7] };
            int steps = Math.Max(2, (int)(Math.Abs(t1 - t0) / (Math.PI / 36)));
            for (int i = 0; i <= steps; i++)
            {
                double f = (double)i / steps, t = t0 + (t1 - t0) * f, x = a * Math.Cos(t), y = b * Math.Sin(t);
                along.Add(Enumerable.Range(0, 3).Select(k => v[1 + k] + x * v[4 + k] + y * v[7 + k] + f * dz * w[k]).ToArray());
            }
            return along;
        }

        public int Count => items.Count;

        public Esprit.ToolPathItem ItemCopy(int Index)
        {
            Esprit.ToolPathItem item = items[Index - 1];
            item.ElementData = (double[])item.ElementData?.Clone();
            item.data = shapes[Index - 1] != null ? Geometry(shapes[Index - 1]) : item.data;
            return item;
        }

        public void Add(ref Esprit.ToolPathItem pToolPathItem) => Insert(items.Count + 1, ref pToolPathItem);

        public void Insert(int Index, ref Esprit.ToolPathItem pToolPathItem)
        {
            int at = Math.Min(Math.Max(Index, 1), items.Count + 1) - 1;
            Esprit.ToolPathItem item = pToolPathItem;
            double[] shape = Shape(item.data);
            item.ElementData = (double[])item.ElementData?.Clone();
            if (shape != null) item.data = null;
            items.Insert(at, item);
            shapes.Insert(at, shape);
            points.Insert(at, Along(shape));
        }

        public void Remove(int Index, int NumberOfItems)
        {
            int count = Math.Min(NumberOfItems, items.Count - Index + 1);
            items.RemoveRange(Index - 1, count);
            shapes.RemoveRange(Index - 1, count);
            points.RemoveRange(Index - 1, count);
        }

        public void Close() => operations.OnChanged();

        void Esprit.IToolPath.Replace(int Index, ref Esprit.ToolPathItem pToolPathItem) => throw StandIn.Missing();
        Array Esprit.IToolPath.ItemCopyArray(int Index, int NumberOfItems) => throw StandIn.Missing();
        void Esprit.IToolPath.AddArray(ref Array pVal) => throw StandIn.Missing();
        void Esprit.IToolPath.InsertArray(int Index, ref Array pVal) => throw StandIn.Missing();
        void Esprit.IToolPath.ReplaceArray(int Index, ref Array pVal) => throw StandIn.Missing();
    }

    class HostCustomProperties : EspritProperties.CustomPropertiesClass
    {
        readonly List<EspritProperties.CustomProperty> properties = new List<EspritProperties.CustomProperty>();

        public override EspritProperties.CustomProperty Add(string Name, string Caption, espPropertyType Type, object Value)
        {
            var property = new HostCustomProperty(Name, Type) { Value = Value };
            properties.Add(property);
            return property;
        }

        public override int Count => properties.Count;

        public override EspritProperties.CustomProperty this[object Index] =>
            Index is string name ? properties.First(p => p.Name == name) : properties[Convert.ToInt32(Index) - 1];
    }

    class HostCustomProperty : EspritProperties.CustomPropertyClass
    {
        public HostCustomProperty(string name, espPropertyType type)
        {
            Name = name;
            VariableType = type;
        }

        public override string Name { get; }
        public override espPropertyType VariableType { get; }
        public override object Value { get; set; }
        public override bool Visible { get; set; } = true;
    }

    /// <summary>
    /// A mill with its first rotary axis along X through the origin: features drawn in XY lie
    /// along it and wrap around it (flat X along the axis, Y round it, Z the radius).
    /// </summary>
    class HostMillMachineSetup : Esprit.MillMachineSetupClass
    {
        public override double Axis1Ux => 1;
        public override double Axis1Uy => 0;
        public override double Axis1Uz => 0;
        public override double Axis1Xp => 0;
        public override double Axis1Yp => 0;
        public override double Axis1Zp => 0;
    }

    /// <summary>
    /// A mill-turn machine with one head and a main and a sub spindle.
    /// </summary>
    class HostLatheMachineSetup : Esprit.LatheMachineSetupClass
    {
        public override Esprit.Heads Heads { get; } = new HostHeads();
        public override Esprit.Spindles Spindles { get; } = new HostSpindles();
    }

    class HostHeads : Esprit.HeadsClass
    {
        public override int Count => 1;
    }

    class HostSpindles : Esprit.SpindlesClass
    {
        static readonly string[] Names = { "Main", "Sub" };

        public override int Count => Names.Length;
        public override Esprit.Spindle this[int Index] => new HostSpindle(Names[Index - 1]);
    }

    class HostSpindle : Esprit.SpindleClass
    {
        public HostSpindle(string name) => Name = name;

        public override string Name { get; }
    }
}

namespace EspritHost
{
    using System.Collections.Generic;
    using EspritConstants;

    /// <summary>
    /// The simulation's solids: a solid model added is kept, and can save itself as STL.
    /// </summary>
    class HostSimulation : Esprit.SimulationClass
    {
        readonly List<HostSimulationSolid> solids = new List<HostSimulationSolid>();

        public override Esprit.SimulationSolid AddSolidModel(string Name, espSimSolidType Type, object Part, object ParentStock)
        {
            var solid = new HostSimulationSolid(Name, ((HostSolid)Part).Body);
            solids.Add(solid);
            return solid;
        }

        public override void Remove(object Index) => solids.RemoveAt(System.Convert.ToInt32(Index) - 1);
        public override int Count => solids.Count;
        public override Esprit.SimulationSolid this[int Index] => solids[Index - 1];
        public override void Stop() { }
        public override void Pause() { }
    }
}
