// Stand-in for the CAM host program (part of stubs/EspritHost): the document's graphic objects
// (points, segments, arcs, feature chains and sets, solids, layers, planes), with the members the
// add-in calls. Each knows its document, which gives its index, key, layer and grouped state.
namespace EspritHost
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Runtime.InteropServices;
    using EspritConstants;

    /// <summary>
    /// What every graphic object of the document holds: the document, its key and its layer.
    /// </summary>
    class GraphicTag
    {
        public readonly HostDocument Document;
        public readonly string Key;
        public Esprit.Layer Layer;

        public GraphicTag(HostDocument document)
        {
            Document = document;
            Key = document.NewKey();
            Layer = document.ActiveLayer;
        }
    }

    [ComVisible(true)]
    public class HostLayer : Esprit.Layer
    {
        public HostLayer(string name) => Name = name;

        public string Name { get; set; }
        public bool Visible { get; set; } = true;
    }

    class HostPlane : Esprit.PlaneClass
    {
        public HostPlane(string name)
        {
            Name = name;
            Ux = Vy = Wz = 1;
        }

        public override string Name { get; set; }
        public override bool IsView { get; set; }
        public override double X { get; set; }
        public override double Y { get; set; }
        public override double Z { get; set; }
        public override double Ux { get; set; }
        public override double Uy { get; set; }
        public override double Uz { get; set; }
        public override double Vx { get; set; }
        public override double Vy { get; set; }
        public override double Vz { get; set; }
        public override double Wx { get; set; }
        public override double Wy { get; set; }
        public override double Wz { get; set; }

        internal Esprit.ESPPLANE Value => new Esprit.ESPPLANE { X = X, Y = Y, Z = Z, Ux = Ux, Uy = Uy, Uz = Uz, Vx = Vx, Vy = Vy, Vz = Vz, Wx = Wx, Wy = Wy, Wz = Wz };

        /// <summary>
        /// World coordinates of a point given in this plane's frame, or (inverse) the reverse.
        /// </summary>
        internal double[] Map(double[] p, bool inverse)
        {
            if (!inverse)
                return new[] { X + p[0] * Ux + p[1] * Vx + p[2] * Wx, Y + p[0] * Uy + p[1] * Vy + p[2] * Wy, Z + p[0] * Uz + p[1] * Vz + p[2] * Wz };
            double dx = p[0] - X, dy = p[1] - Y, dz = p[2] - Z;
            return new[] { dx * Ux + dy * Uy + dz * Uz, dx * Vx + dy * Vy + dz * Vz, dx * Wx + dy * Wy + dz * Wz };
        }
    }

    /// <summary>
    /// A point of the document, which is also a geometry point: the add-in reads a transformed
    /// point back as one and hands it to geometry objects, so it is a plain COM-visible object.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostPoint : HostComPoint, Esprit.Point, Esprit.GraphicObject
    {
        readonly GraphicTag tag;

        internal HostPoint(HostDocument document, double x, double y, double z)
        {
            tag = new GraphicTag(document);
            SetXyz(x, y, z);
        }

        public espGraphicObjectType GraphicObjectType => espGraphicObjectType.espPoint;
        public int GraphicsCollectionIndex => tag.Document.IndexOf(this);
        public bool Grouped { get => tag.Document.IsGrouped(this); set => tag.Document.SetGrouped(this, value); }
        public string Key => tag.Key;
        public Esprit.Layer Layer { get => tag.Layer; set => tag.Layer = value; }
        /// <summary>
        /// GetElement, SetElement and FireProgrammableEvent throw NotImplementedException here and
        /// on every other graphic object of this stub, whereas the host's graphic objects carry out
        /// these calls.
        /// </summary>
        public void GetElement(double[] Ele) => throw new NotImplementedException();
        public void SetElement(double[] Ele) => throw new NotImplementedException();
        public void FireProgrammableEvent() => throw new NotImplementedException();
    }

    /// <summary>
    /// A line segment; its GraphicObjectType is the raw 4 the add-in tests for a span.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostSegment : Esprit.Segment, Esprit.GraphicObject
    {
        readonly GraphicTag tag;

        internal HostSegment(HostDocument document, double[] start, double[] end)
        {
            tag = new GraphicTag(document);
            XStart = start[0]; YStart = start[1]; ZStart = start[2];
            XEnd = end[0]; YEnd = end[1]; ZEnd = end[2];
        }

        public double XStart { get; set; }
        public double YStart { get; set; }
        public double ZStart { get; set; }
        public double XEnd { get; set; }
        public double YEnd { get; set; }
        public double ZEnd { get; set; }
        public uint Color { get; set; }
        public espGraphicObjectType GraphicObjectType => (espGraphicObjectType)4;
        public int GraphicsCollectionIndex => tag.Document.IndexOf(this);
        public bool Grouped { get => tag.Document.IsGrouped(this); set => tag.Document.SetGrouped(this, value); }
        public string Key => tag.Key;
        public Esprit.Layer Layer { get => tag.Layer; set => tag.Layer = value; }
        public void GetElement(double[] Ele) => throw new NotImplementedException();
        public void SetElement(double[] Ele) => throw new NotImplementedException();
        public void FireProgrammableEvent() => throw new NotImplementedException();
        /// <summary>
        /// Extremity, Reverse, LengthAlong and PointAlong all throw for a segment in this stub,
        /// whereas the host's segment answers them; the arc below implements only PointAlong.
        /// </summary>
        public Esprit.Point Extremity(espExtremityType ExtModif) => throw new NotImplementedException();
        public void Reverse() => throw new NotImplementedException();
        public double LengthAlong(Esprit.Point Pt) => throw new NotImplementedException();
        public Esprit.Point PointAlong(double Length) => throw new NotImplementedException();
    }

    /// <summary>
    /// A circular arc in the XY plane: centre, radius, the axes U = X and V = ±Y (W = U x V) and the
    /// start and end angles in radians from U towards V. An arc run clockwise has V = -Y, W down.
    /// GraphicObjectType is the raw 5 the add-in tests for an arc.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostArc : Esprit.Arc, Esprit.GraphicObject
    {
        readonly GraphicTag tag;
        readonly double[] centre;
        readonly double vy;

        internal HostArc(HostDocument document, double[] centre, double radius, double startAngle, double endAngle, bool clockwise)
        {
            tag = new GraphicTag(document);
            this.centre = centre;
            Radius = radius;
            vy = clockwise ? -1 : 1;
            StartAngle = clockwise ? -startAngle : startAngle;
            EndAngle = clockwise ? -endAngle : endAngle;
            while (EndAngle <= StartAngle) EndAngle += 2 * Math.PI;
        }

        public Esprit.Point CenterPoint => new HostPoint(tag.Document, centre[0], centre[1], centre[2]);
        public espClockDirection Direction => Wz < 0 ? espClockDirection.espClockCW : 0;
        public double Radius { get; }
        public double StartAngle { get; }
        public double EndAngle { get; }
        public double Length => Radius * (EndAngle - StartAngle);
        public double Ux => 1;
        public double Uy => 0;
        public double Vx => 0;
        public double Vy => vy;
        public double Wz => vy;

        internal double[] At(double angle) => new[] { centre[0] + Radius * Math.Cos(angle), centre[1] + Radius * Math.Sin(angle) * vy, centre[2] };

        public Esprit.Point PointAlong(double Length)
        {
            double[] p = At(StartAngle + Length / Radius);
            return new HostPoint(tag.Document, p[0], p[1], p[2]);
        }

        public espGraphicObjectType GraphicObjectType => (espGraphicObjectType)5;
        public int GraphicsCollectionIndex => tag.Document.IndexOf(this);
        public bool Grouped { get => tag.Document.IsGrouped(this); set => tag.Document.SetGrouped(this, value); }
        public string Key => tag.Key;
        public Esprit.Layer Layer { get => tag.Layer; set => tag.Layer = value; }
        public void GetElement(double[] Ele) => throw new NotImplementedException();
        public void SetElement(double[] Ele) => throw new NotImplementedException();
        public void FireProgrammableEvent() => throw new NotImplementedException();
        public Esprit.Point Extremity(espExtremityType ExtModif) => throw new NotImplementedException();
        public void Reverse() => throw new NotImplementedException();
        public double LengthAlong(Esprit.Point Pt) => throw new NotImplementedException();
    }

    class HostWorkCoordinate : Esprit.WorkCoordinateClass
    {
        readonly Func<Esprit.ESPPLANE> plane;

        public HostWorkCoordinate(Func<Esprit.ESPPLANE> plane) => this.plane = plane;

        public override Esprit.ESPPLANE Plane => plane();
        /// <summary>
        /// Assigning WorkPlane is ignored in this stub, and the plane keeps coming from the
        /// delegate; the host's work coordinate takes the assigned plane.
        /// </summary>
        public override Esprit.ESPPLANE WorkPlane { get => plane(); set { } }
    }

    /// <summary>
    /// A chain of segments and arcs, each running from the end of the one before; a closed chain
    /// is a pocket wall or an island, lying in its plane, cut down to Depth below its top.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostFeatureChain : Esprit.FeatureChain, Esprit.GraphicObject, EspritFeatures.ComFeature
    {
        readonly GraphicTag tag;
        readonly List<Esprit.GraphicObject> elements = new List<Esprit.GraphicObject>();
        readonly HostPlane plane;

        internal HostFeatureChain(HostDocument document, string name, HostPlane plane)
        {
            tag = new GraphicTag(document);
            Name = name;
            this.plane = plane;
        }

        public string Name { get; set; }
        public string Key => tag.Key;
        public int Count => elements.Count;
        public Esprit.GraphicObject this[int Index] => elements[Index - 1];
        public void Add(object Element) => elements.Add((Esprit.GraphicObject)Element);
        public uint Color { get; set; }
        public espOffsetSide CutSide { get; set; }
        public espMaterialRemoval MaterialRemoval { get; set; }
        public double Depth { get; set; }
        public double DraftAngle { get; set; }
        public espFeatureType Type { get; set; }
        public espLineWeight LineWeight { get; set; }
        public Esprit.Plane Plane => plane;
        public Esprit.WorkCoordinate WorkCoordinate => new HostWorkCoordinate(() => plane.Value);

        /// <summary>
        /// Points along the chain, arcs in steps of at most 5 degrees, in chain order.
        /// </summary>
        internal List<double[]> Outline()
        {
            var points = new List<double[]>();
            foreach (Esprit.GraphicObject element in elements)
            {
                if (View.Is<HostArc>(element))
                {
                    var arc = (HostArc)element;
                    int steps = Math.Max(1, (int)Math.Ceiling((arc.EndAngle - arc.StartAngle) / (Math.PI / 36)));
                    for (int i = 0; i <= steps; i++)
                        points.Add(arc.At(arc.StartAngle + (arc.EndAngle - arc.StartAngle) * i / steps));
                }
                else if (element is Esprit.Segment segment)
                {
                    points.Add(new[] { segment.XStart, segment.YStart, segment.ZStart });
                    points.Add(new[] { segment.XEnd, segment.YEnd, segment.ZEnd });
                }
            }
            return points;
        }

        /// <summary>
        /// The area the closed chain encloses (shoelace over its outline, arcs as chords).
        /// </summary>
        public double Area
        {
            get
            {
                List<double[]> p = Outline();
                double twice = 0;
                for (int i = 0; i < p.Count; i++)
                    twice += p[i][0] * p[(i + 1) % p.Count][1] - p[(i + 1) % p.Count][0] * p[i][1];
                return Math.Abs(twice) / 2;
            }
        }

        public double MaxZ => Outline().Select(p => p[2]).DefaultIfEmpty().Max();
        public double MinZ => Outline().Select(p => p[2]).DefaultIfEmpty().Min();

        // The graphic object members, which the interop's FeatureChain interface lacks.
        public espGraphicObjectType GraphicObjectType => espGraphicObjectType.espFeatureChain;
        public int GraphicsCollectionIndex => tag.Document.IndexOf(this);
        public bool Grouped { get => tag.Document.IsGrouped(this); set => tag.Document.SetGrouped(this, value); }
        public Esprit.Layer Layer { get => tag.Layer; set => tag.Layer = value; }
        public void GetElement(double[] Ele) => throw new NotImplementedException();
        public void SetElement(double[] Ele) => throw new NotImplementedException();
        public void FireProgrammableEvent() => throw new NotImplementedException();

        // The feature view of the chain, which the add-in casts it to before reading its elements'
        // custom properties (late bound, under On Error Resume Next); the chain has none.
        public object Clone() => throw new NotSupportedException();
        public void SetBeforeModify() { }
        public void SetModified() { }
        public void PutPropertyValue(EspritProperties.espReservedCustomPropertyType eType, object v) => throw new NotSupportedException();
        public object GetPropertyValue(EspritProperties.espReservedCustomPropertyType eType) => throw new NotSupportedException();
        public void Add(EspritFeatures.ComFeatureElement pIComFeatureElement) => throw new NotSupportedException();
        public void Remove(int Index) => elements.RemoveAt(Index - 1);
        public void RemoveAll() => elements.Clear();
        public System.Collections.IEnumerator GetEnumerator() => elements.ToList().GetEnumerator();
        public void Insert(int InsertBeforeIndex, EspritFeatures.ComFeatureElement pIComFeatureElement) => throw new NotSupportedException();
        public void FixTangencies() { }
        public EspritGeometryBase.IComPoint ExtremityPoint(EspritGeometryBase.geoExtremityType ExtModif) => throw new NotSupportedException();
        public EspritGeometryBase.IComPoint SnapPoint(EspritGeometryBase.geoSnapType ExtModif) => throw new NotSupportedException();
    }

    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostFeatureSet : Esprit.FeatureSet, Esprit.GraphicObject
    {
        readonly GraphicTag tag;
        readonly List<Esprit.GraphicObject> members = new List<Esprit.GraphicObject>();

        internal HostFeatureSet(HostDocument document, string name)
        {
            tag = new GraphicTag(document);
            Name = name;
        }

        public string Name { get; set; }
        public int Count => members.Count;
        public Esprit.GraphicObject this[int Index] => members[Index - 1];
        public void Add(Esprit.IGraphicObject pIGraphicObject) => members.Add((Esprit.GraphicObject)pIGraphicObject);
        public void Remove(int Index) => members.RemoveAt(Index - 1);
        public espGraphicObjectType GraphicObjectType => espGraphicObjectType.espFeatureSet;
        public int GraphicsCollectionIndex => tag.Document.IndexOf(this);
        public bool Grouped { get => tag.Document.IsGrouped(this); set => tag.Document.SetGrouped(this, value); }
        public string Key => tag.Key;
        public Esprit.Layer Layer { get => tag.Layer; set => tag.Layer = value; }
        public void GetElement(double[] Ele) => throw new NotImplementedException();
        public void SetElement(double[] Ele) => throw new NotImplementedException();
        public void FireProgrammableEvent() => throw new NotImplementedException();
    }

    /// <summary>
    /// A free-form feature over a solid read from an STL file: one finish-part element, the solid.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostFreeFormFeature : Esprit.FreeFormFeature, Esprit.GraphicObject
    {
        readonly GraphicTag tag;
        readonly HostFreeFormElement element;

        internal HostFreeFormFeature(HostDocument document, string name, HostSolid solid)
        {
            tag = new GraphicTag(document);
            Name = name;
            Solid = solid;
            element = new HostFreeFormElement(solid);
        }

        internal HostSolid Solid { get; }

        public string Name { get; set; }
        public int Count => 1;
        public EspritFeatures.ComFreeFormFeatureElement Item(int Index) => Index == 1 ? element : throw new ArgumentOutOfRangeException(nameof(Index));
        public Esprit.WorkCoordinate WorkCoordinate => new HostWorkCoordinate(() => new HostPlane("XYZ").Value);
        public espGraphicObjectType GraphicObjectType => espGraphicObjectType.espFreeFormFeature;
        public int GraphicsCollectionIndex => tag.Document.IndexOf(this);
        public bool Grouped { get => tag.Document.IsGrouped(this); set => tag.Document.SetGrouped(this, value); }
        public string Key => tag.Key;
        public Esprit.Layer Layer { get => tag.Layer; set => tag.Layer = value; }
        public void GetElement(double[] Ele) => throw new NotImplementedException();
        public void SetElement(double[] Ele) => throw new NotImplementedException();
        public void FireProgrammableEvent() => throw new NotImplementedException();
        public System.Collections.IEnumerator GetEnumerator() => throw new NotImplementedException();
        public EspritFeatures.ComFreeFormFeatureElement Add(object Element, espFreeFormElementType Type) => throw new NotImplementedException();
        public void Remove(int Index) => throw new NotImplementedException();
        public void RemoveAll() => throw new NotImplementedException();
    }

    /// <summary>
    /// An element of a free-form feature, read late bound by the add-in: Type and Object.
    /// </summary>
    [ComVisible(true)]
    public class HostFreeFormElement : EspritFeatures.ComFreeFormFeatureElement
    {
        internal HostFreeFormElement(object solid) => Object = solid;

        public espFreeFormElementType Type => espFreeFormElementType.espFreeFormFinishPart;
        public object Object { get; }
        public object Clone() => throw new NotImplementedException();
        public void SetBeforeModify() { }
        public void SetModified() { }
#pragma warning disable CS0067
        public event EspritFeatures._IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public event EspritFeatures._IOnModifyEvent_OnModifyEventHandler OnModify;
#pragma warning restore CS0067
    }

    /// <summary>
    /// A solid read from an STL file: its triangles (three corners each), in world coordinates.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostSolid : Esprit.Solid, Esprit.GraphicObject
    {
        readonly GraphicTag tag;
        readonly HostSolidBody body;

        internal HostSolid(HostDocument document, string name, List<double[]> corners)
        {
            tag = new GraphicTag(document);
            Name = name;
            body = new HostSolidBody(corners, document.NewTag());
        }

        internal string Name { get; }
        internal HostSolidBody Body => body;
        public object SolidBody => body;
        public espGraphicObjectType GraphicObjectType => espGraphicObjectType.espSolid;
        public int GraphicsCollectionIndex => tag.Document.IndexOf(this);
        public bool Grouped { get => tag.Document.IsGrouped(this); set => tag.Document.SetGrouped(this, value); }
        public string Key => tag.Key;
        public Esprit.Layer Layer { get => tag.Layer; set => tag.Layer = value; }
        public void GetElement(double[] Ele) => throw new NotImplementedException();
        public void SetElement(double[] Ele) => throw new NotImplementedException();
        public void FireProgrammableEvent() => throw new NotImplementedException();
        public Array LineIntersect(EspritGeometryBase.IComLine Line) => throw new NotImplementedException();
    }

    /// <summary>
    /// The STL facets a solid is smashed into: its triangles, as a graphic object of their own.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostFacets : Esprit.GraphicObject
    {
        readonly GraphicTag tag;

        internal HostFacets(HostDocument document, HostSolidBody body)
        {
            tag = new GraphicTag(document);
            Body = new HostSolidBody(body.Corners.Select(c => (double[])c.Clone()).ToList(), document.NewTag());
        }

        internal HostSolidBody Body { get; }
        public espGraphicObjectType GraphicObjectType => espGraphicObjectType.espSolidFacet;
        public int GraphicsCollectionIndex => tag.Document.IndexOf(this);
        public bool Grouped { get => tag.Document.IsGrouped(this); set => tag.Document.SetGrouped(this, value); }
        public string Key => tag.Key;
        public Esprit.Layer Layer { get => tag.Layer; set => tag.Layer = value; }
        public void GetElement(double[] Ele) => throw new NotImplementedException();
        public void SetElement(double[] Ele) => throw new NotImplementedException();
        public void FireProgrammableEvent() => throw new NotImplementedException();
    }

    [ComVisible(true)]
    public class HostSolidBody : EspritSolids.SolidBody
    {
        internal readonly List<double[]> Corners;

        internal HostSolidBody(List<double[]> corners, int tag)
        {
            Corners = corners;
            Tag = tag;
        }

        public int Tag { get; }

        /// <summary>
        /// The box of the corners along the world axes (the add-in boxes an aligned body along
        /// the world plane).
        /// </summary>
        public void Box(EspritGeometryBase.IComMatrix Matrix, ref EspritGeometryBase.IComPoint MinPoint, ref EspritGeometryBase.IComPoint MaxPoint)
        {
            MinPoint.SetXyz(Corners.Min(c => c[0]), Corners.Min(c => c[1]), Corners.Min(c => c[2]));
            MaxPoint.SetXyz(Corners.Max(c => c[0]), Corners.Max(c => c[1]), Corners.Max(c => c[2]));
        }

        /// <summary>
        /// Moves every corner into the plane's frame (inverse) or back out of it.
        /// </summary>
        internal void Align(HostPlane plane, bool inverse)
        {
            for (int i = 0; i < Corners.Count; i++) Corners[i] = plane.Map(Corners[i], inverse);
        }
    }

    /// <summary>
    /// A solid handed to the simulation: its triangles within Tolerance, saved as an STL file.
    /// </summary>
    class HostSimulationSolid : Esprit.SimulationSolidClass
    {
        readonly HostSolidBody body;

        public HostSimulationSolid(string name, HostSolidBody body)
        {
            Name = name;
            this.body = body;
        }

        public override string Name { get; }
        public override double Tolerance { get; set; }
        public override void SaveToStlFile(string File, bool Binary) => HostFiles.WriteStl(File, Name, body.Corners, Binary);
    }
}
