// Stand-in for the CAM host program (part of stubs/EspritHost): the open document, with its graphics
// collection (the part's geometry, features and solids, in the order they were made), the group of
// picked objects, selection sets, layers and planes. Picks come from the window's tree.
// The operations, technology, tools and machine setups are in HostDocument.Operations.cs.
namespace EspritHost
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EspritConstants;

    partial class HostDocument : Esprit.DocumentClass
    {
        readonly Esprit.Application application;
        readonly HostGroup group;
        readonly HostGraphicsCollection graphics;
        readonly HostSelectionSets selectionSets;
        readonly HostLayers layers;
        readonly HostPlanes planes = new HostPlanes();
        int keys, tags;

        public HostDocument(Esprit.Application application)
        {
            this.application = application;
            group = new HostGroup(this);
            graphics = new HostGraphicsCollection(this);
            selectionSets = new HostSelectionSets(this);
            layers = new HostLayers(this);
            ActiveLayer = layers.Add("Default");
            ActivePlane = planes["XYZ"];
        }

        /// <summary>Raised when the document's content or group changes, for the window's tree.</summary>
        internal event Action Changed;
        /// <summary>Shows a prompt to the user (the window's status line).</summary>
        internal Action<string> Prompt { get; set; } = text => { };

        internal void NotifyChanged() => Changed?.Invoke();
        internal string NewKey() => (++keys).ToString();
        internal int NewTag() => ++tags;
        internal IEnumerable<Esprit.GraphicObject> Objects => graphics.Items;
        internal Esprit.GraphicObject Register(Esprit.GraphicObject item) => graphics.Append(item);
        internal int IndexOf(object item) => graphics.Items.IndexOf((Esprit.GraphicObject)item) + 1;
        internal bool IsGrouped(object item) => group.IndexOf(item) > 0;

        /// <summary>Removes the objects on a layer, as removing the layer does.</summary>
        internal void RemoveObjectsOn(string layer)
        {
            for (int i = graphics.Items.Count; i >= 1; i--)
                if (graphics.Items[i - 1].Layer?.Name == layer) graphics.Remove(i);
        }

        internal void SetGrouped(object item, bool grouped)
        {
            if (grouped && !IsGrouped(item)) group.Add(item, null);
            else if (!grouped && IsGrouped(item)) group.Remove(item);
        }

        public override Esprit.Application Application => application;
        public override Esprit.Group Group => group;
        public override Esprit.GraphicsCollection GraphicsCollection => graphics;
        public override Esprit.SelectionSets SelectionSets => selectionSets;
        public override Esprit.Layers Layers => layers;
        public override Esprit.Planes Planes => planes;
        public override Esprit.FeatureChains FeatureChains => new HostFeatureChains(this);
        public override Esprit.FeatureSets FeatureSets => new HostFeatureSets(this);
        public override Esprit.ISegments Segments => new HostSegments(this);
        public override Esprit.Points Points => new HostPoints(this);
        public override Esprit.Solids Solids => new HostSolids(this);
        public override Esprit.Layer ActiveLayer { get; set; }
        public override Esprit.Plane ActivePlane { get; set; }

        Esprit.SelectionSet activeSelectionSet;

        public override Esprit.SelectionSet ActiveSelectionSet
        {
            get => activeSelectionSet;
            set
            {
                activeSelectionSet = value;
                Prompt(value?.DigitizePrompt ?? "");
                OnActiveSelectionSetChanged?.Invoke();
            }
        }

        /// <summary>
        /// A point of the document's space that is not added to the document.
        /// </summary>
        public override Esprit.Point GetPoint(object Vx, object Vy, object Vz) =>
            new HostPoint(this, Number(Vx), Number(Vy), Number(Vz));

        static double Number(object value) => value == null || value is System.Reflection.Missing ? 0 : Convert.ToDouble(value);

        public override void Refresh(object RefreshType, object RefreshHint) => NotifyChanged();
        public override void FlushEvents() => System.Windows.Forms.Application.DoEvents();

        /// <summary>
        /// Saves the grouped solids as one STL file (the only copy the add-in writes).
        /// </summary>
        public override void SaveCopyAs(string FileName)
        {
            if (!FileName.EndsWith(".stl", StringComparison.OrdinalIgnoreCase)) throw new NotSupportedException("Only STL copies are written: " + FileName);
            HostFiles.WriteStl(FileName, Path.GetFileNameWithoutExtension(FileName),
                group.Items.Select(Body).Where(b => b != null).SelectMany(b => b.Corners).ToList(), true);
        }

        /// <summary>The triangles of a solid or of its STL facets, or null.</summary>
        internal static HostSolidBody Body(object item) =>
            View.Is<HostSolid>(item) ? ((HostSolid)item).Body : View.Is<HostFacets>(item) ? ((HostFacets)item).Body : null;

        espGraphicObjectType[] pickTypes;
        Esprit.GraphicObject picked;
        bool picking;

        /// <summary>
        /// Waits for the user to pick, in the tree, an object of one of the types (a type or an
        /// array of types); Esc cancels, which fails as a cancelled pick does.
        /// </summary>
        public override Esprit.IGraphicObject GetAnyElement(string Prompt, object Type)
        {
            pickTypes = Type is Array types ? types.Cast<object>().Select(t => (espGraphicObjectType)Convert.ToInt32(t)).ToArray()
                : new[] { (espGraphicObjectType)Convert.ToInt32(Type) };
            picked = null;
            picking = true;
            this.Prompt(Prompt);
            while (picking) { System.Windows.Forms.Application.DoEvents(); System.Threading.Thread.Sleep(10); }
            this.Prompt("");
            return picked ?? throw new COMException("The pick was cancelled", unchecked((int)0x80004004));
        }

        /// <summary>A GetAnyElement pick, or a selection set's, is going on.</summary>
        internal bool PickPending => picking || !string.IsNullOrEmpty(activeSelectionSet?.DigitizePrompt);

        /// <summary>
        /// A click on an object: it ends a GetAnyElement pick of its type, goes to the active
        /// selection set while that set prompts for a pick (raising its OnAdd), or else becomes
        /// the group (or joins it, when extend).
        /// </summary>
        internal void Pick(Esprit.GraphicObject item, bool extend)
        {
            if (picking)
            {
                if (!pickTypes.Contains(item.GraphicObjectType)) return;
                picked = item;
                picking = false;
                return;
            }
            if (PickPending)
            {
                activeSelectionSet.Add(item, null);
                return;
            }
            if (!extend) group.Clear();
            SetGrouped(item, !extend || !IsGrouped(item));
            NotifyChanged();
        }

        /// <summary>
        /// Esc: a GetAnyElement pick ends without an object; a selection set's pick is aborted.
        /// </summary>
        internal void AbortPick()
        {
            picking = false;
            if (activeSelectionSet != null) ((HostSelectionSet)activeSelectionSet).Abort();
            Prompt("");
        }

        /// <summary>
        /// A rename in the tree: the object takes the name and the graphics collection raises
        /// OnModify with it.
        /// </summary>
        internal void Rename(object item, string name)
        {
            switch (item)
            {
                case Esprit.FeatureChain chain: chain.Name = name; break;
                case Esprit.FeatureSet set: set.Name = name; break;
                case Esprit.Operation operation: operation.Name = name; break;
                default: return;
            }
            graphics.Modified(item);
        }

        /// <summary>Reads the part file (DXF or STL) into the document.</summary>
        internal void Read(string fileName)
        {
            if (fileName.EndsWith(".stl", StringComparison.OrdinalIgnoreCase)) HostFiles.ReadStl(fileName, this);
            else HostFiles.ReadDxf(fileName, this);
            NotifyChanged();
        }

#pragma warning disable CS0067
        public override event Esprit._IDocumentEvents_OnActiveSelectionSetChangedEventHandler OnActiveSelectionSetChanged;
#pragma warning restore CS0067
    }

    /// <summary>
    /// The objects the user picked (grouped), in the order they were picked.
    /// </summary>
    class HostGroup : Esprit.GroupClass
    {
        readonly HostDocument document;
        internal List<Esprit.GraphicObject> Items { get; } = new List<Esprit.GraphicObject>();

        public HostGroup(HostDocument document) => this.document = document;

        public override int Count => Items.Count;
        public override Esprit.GraphicObject this[int Index] => Items[Index - 1];
        public override int IndexOf(object Item) => Items.IndexOf((Esprit.GraphicObject)Item) + 1;
        public override bool Contains(object Item) => IndexOf(Item) > 0;

        public override void Add(object Item, object DigitizeInformation)
        {
            if (!Contains(Item)) Items.Add((Esprit.GraphicObject)Item);
            document.NotifyChanged();
        }

        public override void Remove(object vIndex)
        {
            Items.RemoveAt(vIndex is Esprit.GraphicObject ? IndexOf(vIndex) - 1 : Convert.ToInt32(vIndex) - 1);
            document.NotifyChanged();
        }

        public override void Clear()
        {
            Items.Clear();
            document.NotifyChanged();
        }
    }

    /// <summary>
    /// Every graphic object of the document, indexed from 1; OnModify is raised with a late-bound
    /// array of the objects a rename changed.
    /// </summary>
    class HostGraphicsCollection : Esprit.GraphicsCollectionClass
    {
        readonly HostDocument document;
        internal List<Esprit.GraphicObject> Items { get; } = new List<Esprit.GraphicObject>();

        public HostGraphicsCollection(HostDocument document) => this.document = document;

        internal Esprit.GraphicObject Append(Esprit.GraphicObject item)
        {
            Items.Add(item);
            document.NotifyChanged();
            return item;
        }

        public override int Count => Items.Count;
        public override Esprit.GraphicObject this[int Index] => Items[Index - 1];
        public override IEnumerator GetEnumerator() => Items.ToList().GetEnumerator();

        /// <summary>
        /// Adds a geometry point (a ComPoint) to the document as a point.
        /// </summary>
        public override Esprit.IGraphicObject Add(object pIComGeoBase)
        {
            var point = (EspritGeometryBase.IComPoint)pIComGeoBase;
            return (Esprit.IGraphicObject)Append(new HostPoint(document, point.X, point.Y, point.Z));
        }

        public override void Remove(int Index)
        {
            Esprit.GraphicObject item = Items[Index - 1];
            document.SetGrouped(item, false);
            Items.RemoveAt(Index - 1);
            document.NotifyChanged();
        }

        internal void Modified(object item) => OnModify?.Invoke(new HostGraphicsArray(item));

#pragma warning disable CS0067
        public override event Esprit._IGraphicEvents_OnModifyEventHandler OnModify;
#pragma warning restore CS0067
    }

    /// <summary>
    /// The array OnModify hands over, which the add-in reads late bound: count() and (i) from 1.
    /// </summary>
    [ComVisible(true)]
    public class HostGraphicsArray
    {
        readonly object[] items;

        public HostGraphicsArray(params object[] items) => this.items = items;

        public int Count => items.Length;
        public object this[int Index] => items[Index - 1];
    }

    /// <summary>
    /// A view of the graphics collection holding only objects of type T, indexed from 1. The type
    /// is compared as it stands: on Mono, is/as of a stand-in class can answer for another one.
    /// </summary>
    static class View
    {
        public static bool Is<T>(object item) => item != null && item.GetType() == typeof(T);
        public static List<T> Of<T>(HostDocument document) => document.Objects.Where(Is<T>).Cast<T>().ToList();

        public static void Remove<T>(HostDocument document, object index)
        {
            List<T> items = Of<T>(document);
            document.GraphicsCollection.Remove(document.IndexOf(items[Convert.ToInt32(index) - 1]));
        }
    }

    class HostPoints : Esprit.PointsClass
    {
        readonly HostDocument document;

        public HostPoints(HostDocument document) => this.document = document;

        public override Esprit.Point Add(double X, double Y, double Z) => (Esprit.Point)document.Register(new HostPoint(document, X, Y, Z));
        public override void Remove(object Index) => View.Remove<HostPoint>(document, Index);
        public override IEnumerator GetEnumerator() => View.Of<HostPoint>(document).GetEnumerator();
    }

    [ComVisible(true)]
    public class HostSegments : Esprit.ISegments
    {
        readonly HostDocument document;

        internal HostSegments(HostDocument document) => this.document = document;

        public Esprit.Segment Add(Esprit.Point StartPoint, Esprit.Point EndPoint) => (Esprit.Segment)document.Register(
            new HostSegment(document, new[] { StartPoint.X, StartPoint.Y, StartPoint.Z }, new[] { EndPoint.X, EndPoint.Y, EndPoint.Z }));

        public void Remove(object Index) => View.Remove<HostSegment>(document, Index);
        public int Count => View.Of<HostSegment>(document).Count;
        public Esprit.Segment this[int Index] => View.Of<HostSegment>(document)[Index - 1];
        public IEnumerator GetEnumerator() => View.Of<HostSegment>(document).GetEnumerator();
    }

    class HostFeatureChains : Esprit.FeatureChainsClass
    {
        readonly HostDocument document;

        public HostFeatureChains(HostDocument document) => this.document = document;

        /// <summary>
        /// A new empty chain starting at the point, in the active plane; elements are added to it.
        /// </summary>
        public override Esprit.FeatureChain Add(Esprit.Point StartingPoint) =>
            (Esprit.FeatureChain)document.Register(new HostFeatureChain(document, "Feature Chain " + (Count + 1), (HostPlane)document.ActivePlane));

        public override void Remove(object Index) => View.Remove<HostFeatureChain>(document, Index);
        public override int Count => View.Of<HostFeatureChain>(document).Count;
        public override Esprit.FeatureChain this[int Index] => View.Of<HostFeatureChain>(document)[Index - 1];
        public override IEnumerator GetEnumerator() => View.Of<HostFeatureChain>(document).GetEnumerator();
    }

    class HostFeatureSets : Esprit.FeatureSetsClass
    {
        readonly HostDocument document;

        public HostFeatureSets(HostDocument document) => this.document = document;

        public override Esprit.FeatureSet Add(object FeatureType) =>
            (Esprit.FeatureSet)document.Register(new HostFeatureSet(document, "Feature Set " + (Count + 1)));

        public override void Remove(object Index) => View.Remove<HostFeatureSet>(document, Index);
        public override int Count => View.Of<HostFeatureSet>(document).Count;
        public override Esprit.FeatureSet this[int Index] => View.Of<HostFeatureSet>(document)[Index - 1];
        public override IEnumerator GetEnumerator() => View.Of<HostFeatureSet>(document).GetEnumerator();
    }

    class HostSolids : Esprit.SolidsClass
    {
        readonly HostDocument document;

        public HostSolids(HostDocument document) => this.document = document;

        public override void Remove(object Index) => View.Remove<HostSolid>(document, Index);
        public override int Count => View.Of<HostSolid>(document).Count;
        public override Esprit.Solid this[int Index] => View.Of<HostSolid>(document)[Index - 1];
        public override IEnumerator GetEnumerator() => View.Of<HostSolid>(document).GetEnumerator();
    }

    /// <summary>
    /// Items found by index from 1 or by name (names compare without case).
    /// </summary>
    static class Named
    {
        public static int Find<T>(List<T> items, object index, Func<T, string> name) => index is string text
            ? items.FindIndex(i => string.Equals(name(i), text, StringComparison.OrdinalIgnoreCase))
            : Convert.ToInt32(index) - 1;
    }

    class HostLayers : Esprit.LayersClass
    {
        readonly HostDocument document;
        readonly List<Esprit.Layer> items = new List<Esprit.Layer>();

        public HostLayers(HostDocument document) => this.document = document;

        public override Esprit.Layer Add(string Name)
        {
            var layer = new HostLayer(Name);
            items.Add(layer);
            return layer;
        }

        public override void Remove(object Index)
        {
            int i = Named.Find(items, Index, l => l.Name);
            if (i < 0) return;
            string name = items[i].Name;
            items.RemoveAt(i);
            document.RemoveObjectsOn(name);
        }

        public override int Count => items.Count;
        public override Esprit.Layer this[object Index] => items[Named.Find(items, Index, l => l.Name)];
        public override IEnumerator GetEnumerator() => items.ToList().GetEnumerator();
    }

    /// <summary>
    /// The planes, starting with the world plane "XYZ".
    /// </summary>
    class HostPlanes : Esprit.PlanesClass
    {
        readonly List<Esprit.Plane> items = new List<Esprit.Plane> { new HostPlane("XYZ") };

        public override Esprit.Plane Add(string Name)
        {
            var plane = new HostPlane(Name);
            items.Add(plane);
            return plane;
        }

        public override void Remove(object NameOrIndex)
        {
            int i = Named.Find(items, NameOrIndex, p => p.Name);
            if (i >= 0) items.RemoveAt(i);
        }

        public override int Count => items.Count;
        public override Esprit.Plane this[object Index] => items[Named.Find(items, Index, p => p.Name)];
        public override IEnumerator GetEnumerator() => items.ToList().GetEnumerator();
    }

    class HostSelectionSets : Esprit.SelectionSetsClass
    {
        readonly HostDocument document;
        readonly List<Esprit.SelectionSet> items = new List<Esprit.SelectionSet>();

        public HostSelectionSets(HostDocument document) => this.document = document;

        public override Esprit.SelectionSet Add(string Name)
        {
            var set = new HostSelectionSet(document, Name);
            items.Add(set);
            return set;
        }

        /// <summary>
        /// Removes a set by index or name; the active set, removed, is no longer active.
        /// </summary>
        public override void Remove(object Index)
        {
            int i = Named.Find(items, Index, s => s.Name);
            if (i < 0) return;
            if (document.ActiveSelectionSet != null && document.ActiveSelectionSet.Name == items[i].Name) document.ActiveSelectionSet = null;
            items.RemoveAt(i);
        }

        public override int Count => items.Count;
        public override Esprit.SelectionSet this[object Index] => items[Named.Find(items, Index, s => s.Name)];
        public override IEnumerator GetEnumerator() => items.ToList().GetEnumerator();
    }

    /// <summary>
    /// A named set of objects; an object added raises OnAdd, so a pick reaches the add-in.
    /// </summary>
    class HostSelectionSet : Esprit.SelectionSetClass
    {
        readonly HostDocument document;
        readonly List<Esprit.GraphicObject> items = new List<Esprit.GraphicObject>();
        string prompt = "";

        public HostSelectionSet(HostDocument document, string name)
        {
            this.document = document;
            Name = name;
        }

        public override string Name { get; }
        public override object DigitizeMask { get; set; }
        public override bool AddCopiesToSelectionSet { get; set; }

        public override string DigitizePrompt
        {
            get => prompt;
            set
            {
                prompt = value ?? "";
                if (document.ActiveSelectionSet?.Name == Name) document.Prompt(prompt);
            }
        }

        public override int Count => items.Count;
        public override Esprit.GraphicObject this[int Index] => items[Index - 1];
        public override IEnumerator GetEnumerator() => items.ToList().GetEnumerator();
        public override int IndexOf(object Item) => items.IndexOf((Esprit.GraphicObject)Item) + 1;
        public override bool Contains(object Item) => IndexOf(Item) > 0;

        public override void Add(object Item, object DigitizeInformation)
        {
            var item = (Esprit.GraphicObject)Item;
            items.Add(item);
            Array objects = new object[] { item };
            OnAdd?.Invoke(ref objects, DigitizeInformation);
        }

        public override void Remove(object vIndex)
        {
            int i = vIndex is Esprit.GraphicObject ? IndexOf(vIndex) - 1 : Convert.ToInt32(vIndex) - 1;
            Array objects = new object[] { items[i] };
            items.RemoveAt(i);
            OnRemove?.Invoke(ref objects);
        }

        public override void Clear() => items.Clear();
        public override void RemoveAll() => items.Clear();

        internal void Abort() => OnAbort?.Invoke();

        /// <summary>
        /// Moves the objects to the layer, or (copy) adds copies of the solids and feature chains
        /// on that layer at the end of the graphics collection, which this set then holds when
        /// AddCopiesToSelectionSet is on.
        /// </summary>
        public override void ChangeLayer(Esprit.Layer Layer, object CreateCopy)
        {
            bool copy = CreateCopy is bool b && b;
            foreach (Esprit.GraphicObject item in items.ToList())
            {
                Esprit.GraphicObject target = item;
                if (copy)
                {
                    Esprit.Layer active = document.ActiveLayer;
                    document.ActiveLayer = Layer;
                    target = document.Register(HostFiles.Copy(document, item));
                    document.ActiveLayer = active;
                    if (AddCopiesToSelectionSet) items[items.IndexOf(item)] = target;
                }
                target.Layer = Layer;
            }
        }

        /// <summary>
        /// Moves the points, solids and facets into the plane's frame (align) or back out of it
        /// (unalign).
        /// </summary>
        public override void AlignPlane(Esprit.Plane pIPlane, espAlignPlaneMode Mode, object vNumberOfCopies)
        {
            var plane = (HostPlane)pIPlane;
            bool inverse = Mode != espAlignPlaneMode.espUnalignPlane;
            foreach (HostSolidBody body in items.Select(HostDocument.Body).Where(b => b != null))
                body.Align(plane, inverse);
            foreach (HostPoint point in items.Where(View.Is<HostPoint>).Cast<HostPoint>())
            {
                double[] p = plane.Map(new[] { point.X, point.Y, point.Z }, inverse);
                point.SetXyz(p[0], p[1], p[2]);
            }
        }

        /// <summary>
        /// With CreateSTL, adds the STL facets of each solid of the set to the document (the
        /// triangles read from STL are the facets; the tolerances change nothing).
        /// </summary>
        public override void Smash(bool CreateWireFrame, bool CreateSurfaces, bool CreateSTL, espWireFrameElementType Wireframe, double Tolerance, double MinimumFaceAngle)
        {
            if (!CreateSTL) return;
            foreach (HostSolid solid in items.Where(View.Is<HostSolid>).Cast<HostSolid>().ToList())
                document.Register(new HostFacets(document, solid.Body));
        }

#pragma warning disable CS0067
        public override event Esprit._ISelectionSetEvents_OnRemoveEventHandler OnRemove;
        public override event Esprit._ISelectionSetEvents_OnAddEventHandler OnAdd;
        public override event Esprit._ISelectionSetEvents_OnAbortEventHandler OnAbort;
#pragma warning restore CS0067
    }
}
