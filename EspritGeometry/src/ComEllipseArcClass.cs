/*
 * Declares a COM-imported elliptical-arc class whose members are all extern, so each call is
 * carried out by the native geometry engine. Public virtual members serve callers holding the
 * class directly. Explicit interface implementations give each of the inherited geometry,
 * manipulation, persistence and display interfaces its own slots. The same arc data can be read or
 * written in several shapes: named properties, fixed arrays of 15, 13 or 10 doubles, or a
 * SafeArray. Modify notifications come through the event source interface named on the class.
 */
using System;
using System.Runtime.InteropServices;
using EspritConstants;
using EspritGeometryBase;
using EspritGraphicsIO;

namespace EspritGeometry
{
    /// <summary>
    /// COM-imported coclass: every member is extern and runs in the native geometry engine, so
    /// changing a signature, DispId or marshaling attribute here breaks the call at run time, not
    /// at compile time.
    /// </summary>
    [Guid("8C2AC46E-ABFF-4E1F-BC5A-272194F0AA4C")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0, Culture=neutral, PublicKeyToken=null\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public partial class ComEllipseArcClass : IComEllipseArc, ComEllipseArc, _IOnModifyEvent_Event, IComEllipse, ComGeoBase, ComGeoBounded, ComGeoBoundUnbound, IClone, IPlot, IManipulation, IPersistStream, IDisplay, IDigitize
    {
        #region ComEllipse Methods

        /// <summary>
        /// The parameter is typed as the common base interface, so the signature alone does not
        /// limit the source to ellipse arcs; any element that implements ComGeoBase can be passed.
        /// </summary>
        [DispId(1)]
        public virtual extern void AssignFrom(
            [In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);

        /// <summary>
        /// The copy comes back marshaled as IDispatch in a plain object, so callers must cast it
        /// before using ellipse-arc members.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Clone();

        /// <summary>
        /// Read-only enum that lets a caller branch on the element kind without attempting casts.
        /// </summary>
        [DispId(3)]
        public virtual extern geoElementType Type { get; }

        /// <summary>
        /// Read-write flag that is shared in name with every geometry interface below. Each
        /// explicit form reaches it through its own interface slot.
        /// </summary>
        [DispId(4)]
        public virtual extern bool EventsEnabled { get; set; }

        /// <summary>
        /// The caller must pass an array of at least 15 doubles; the marshaler copies back a fixed
        /// 15, so a shorter array cannot receive them.
        /// </summary>
        [DispId(5)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement15(
            [Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        /// <summary>
        /// Exactly 15 doubles are sent whatever the array length, so pass an array of at least that
        /// size.
        /// </summary>
        [DispId(6)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement15(
            [In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        /// <summary>
        /// The geoExtremityType argument picks which end is wanted. A point interface is returned
        /// rather than written into one the caller supplies.
        /// </summary>
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComPoint ExtremityPoint([In] geoExtremityType Extremity);

        /// <summary>
        /// Uses the same extremity choice as ExtremityPoint, but returns a vector interface instead
        /// of a point.
        /// </summary>
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector ExtremityTangent([In] geoExtremityType Extremity);

        /// <summary>
        /// Returns nothing and has no Copy flag, so any change it makes lands on this object
        /// itself.
        /// </summary>
        [DispId(12)]
        public virtual extern void Reverse();

        /// <summary>
        /// Takes a distance as a double and returns a point. LengthAlong goes the other way, from a
        /// point back to a double.
        /// </summary>
        [DispId(13)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComPoint PointAlong([In] double Length);

        /// <summary>
        /// Uses the same distance argument as PointAlong, but yields the tangent vector there
        /// instead of the point.
        /// </summary>
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector TangentAlong([In] double Length);

        /// <summary>
        /// Read-only; there is no setter, so the length follows from the other settable values.
        /// </summary>
        [DispId(15)]
        public virtual extern double Length { get; }

        /// <summary>
        /// Inverse of PointAlong by signature: it takes a point and returns a double.
        /// </summary>
        [DispId(16)]
        public virtual extern double LengthAlong(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint pVal);

        /// <summary>
        /// Needs both a trim point and the extremity to move. The enum decides which end of the arc
        /// the point applies to.
        /// </summary>
        [DispId(17)]
        public virtual extern void Limit(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint pTrimPt,
            [In] geoExtremityType Extremity);

        /// <summary>
        /// Both points are passed by value as [In] interfaces, so the engine cannot hand back new
        /// point objects. Any result must be written into the objects the caller passes, so pass
        /// live point objects.
        /// </summary>
        [DispId(18)]
        public virtual extern void Box(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt,
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);

        /// <summary>
        /// PtOnEle is ref and marked In and Out, so the engine receives the caller's reference and
        /// may replace it. The returned bool and the two tolerances come back and go in separately
        /// from that point.
        /// </summary>
        [DispId(19)]
        public virtual extern bool IsPointOn(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint Pt,
            [In] double InsideTolerance,
            [In] double OutsideTolerance,
            [Out, In, MarshalAs(UnmanagedType.Interface)] ref IComPoint PtOnEle);

        /// <summary>
        /// The geoSnapType argument selects the snap location, and a new point interface is
        /// returned.
        /// </summary>
        [DispId(20)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComPoint SnapPoint([In] geoSnapType Snap);

        /// <summary>
        /// Takes the same snap selector as SnapPoint, but returns a tangent vector.
        /// </summary>
        [DispId(21)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector SnapTangent([In] geoSnapType Snap);

        /// <summary>
        /// Returned as IDispatch, so the caller must cast to the expected interface; the concrete
        /// type is not fixed by this signature.
        /// </summary>
        [DispId(30)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Unbound();

        /// <summary>
        /// Read-write point property. The explicit IComEllipse form below adds Interface marshaling
        /// to its getter and setter.
        /// </summary>
        [DispId(40)]
        public virtual extern IComPoint CenterPoint { get; set; }

        /// <summary>
        /// Settable double; MinorRadius at DispId 46 is its partner.
        /// </summary>
        [DispId(41)]
        public virtual extern double MajorRadius { get; set; }

        /// <summary>
        /// U and V are each settable vectors, with consecutive DispIds 42 and 43.
        /// </summary>
        [DispId(42)]
        public virtual extern IComVector U { get; set; }

        /// <summary>
        /// Paired with U above; each of the two is set through its own property call.
        /// </summary>
        [DispId(43)]
        public virtual extern IComVector V { get; set; }

        /// <summary>
        /// Same fixed-size rule as the 15-element form, but with 13 doubles; the layout differs
        /// from the 15 and 10 forms, so do not swap arrays between them.
        /// </summary>
        [DispId(44)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement13(
            [In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 13)] double[] Ele);

        /// <summary>
        /// Counterpart of SetElement13: the marshaler copies back exactly 13 doubles into the
        /// caller's array.
        /// </summary>
        [DispId(45)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement13(
            [Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 13)] double[] Ele);

        /// <summary>
        /// Settable double, declared apart from MajorRadius. Its DispId 46 comes after the
        /// 13-element methods.
        /// </summary>
        [DispId(46)]
        public virtual extern double MinorRadius { get; set; }

        /// <summary>
        /// StartParameter and EndParameter are plain settable doubles. Each assignment is a
        /// separate call into the engine.
        /// </summary>
        [DispId(47)]
        public virtual extern double StartParameter { get; set; }

        [DispId(48)]
        public virtual extern double EndParameter { get; set; }

        /// <summary>
        /// Read-only int rather than an enum, so callers compare raw values. No setter is declared.
        /// </summary>
        [DispId(49)]
        public virtual extern int Direction { get; }

        /// <summary>
        /// Settable double with DispId 50; it has no counterpart in the explicit IComEllipse
        /// section.
        /// </summary>
        [DispId(50)]
        public virtual extern double DeltaZ { get; set; }

        /// <summary>
        /// Declared as a method rather than a property, so each call returns a vector interface
        /// from the engine.
        /// </summary>
        [DispId(51)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector Normal();

        /// <summary>
        /// No DispId, so this member can be reached only through vtable binding and not by
        /// late-bound dispatch.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement10(
            [In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 10)] double[] Ele);

        /// <summary>
        /// Same 10-double fixed size as SetElement10, and likewise has no DispId. The marshaler
        /// copies back exactly 10 values.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement10(
            [Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 10)] double[] Ele);

        /// <summary>
        /// This overload takes IComEllipse and has no DispId; the DispId 52 overload below takes
        /// IComEllipseArc, and overload resolution picks between them by argument type.
        /// </summary>
        public virtual extern bool IsCoincident(
            [In, MarshalAs(UnmanagedType.Interface)] IComEllipse pCircle);

        /// <summary>
        /// The out reference is set by the engine; the returned bool tells whether the result is
        /// usable.
        /// </summary>
        public virtual extern bool IsCircle(
            [Out, MarshalAs(UnmanagedType.Interface)] out IComCircle ppCircle);

        /// <summary>
        /// Passed by ref as a SafeArray, so the engine may replace the array the caller holds.
        /// </summary>
        [DispId(54)]
        public virtual extern void SetElements(
            [In] ref Array Doubles);

        /// <summary>
        /// Counterpart of SetElements. It returns a new Array instead of filling one the caller
        /// supplies, so no length must be known beforehand, unlike the fixed-size Get forms.
        /// </summary>
        [DispId(55)]
        public virtual extern Array GetElements();

        /// <summary>
        /// This overload, taking IComEllipseArc, is the only IsCoincident with a DispId, so it is
        /// the one reachable by late-bound dispatch.
        /// </summary>
        [DispId(52)]
        public virtual extern bool IsCoincident(
            [In, MarshalAs(UnmanagedType.Interface)] IComEllipseArc pArc);

        // IComEllipseArc Interface Member
        [DispId(53)]
        public virtual extern bool IsArc(
            [Out, MarshalAs(UnmanagedType.Interface)] out IComArc ppArc);

        #endregion

        #region Explicit ComEllipse Member Implementation

        /// <summary>
        /// Explicit implementations forward each inherited interface's slot to the same native
        /// method. Every interface needs its own set so the vtable layout matches the type library
        /// order.
        /// </summary>
        extern void IComEllipse.AssignFrom(
            [In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);

        /// <summary>
        /// Explicit slot for IComEllipse. It keeps the same IDispatch return marshaling as the
        /// public Clone.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object IComEllipse.Clone();

        /// <summary>
        /// Read-only here as on the public member; no setter exists on any interface form.
        /// </summary>
        extern geoElementType IComEllipse.Type { get; }

        /// <summary>
        /// The setter parameter is marked [param: In], matching the one-way value passed by the
        /// public property.
        /// </summary>
        extern bool IComEllipse.EventsEnabled
        {
            get;
            [param: In]
            set;
        }

        /// <summary>
        /// IComEllipse repeats the 15-double element pair, so its vtable carries the same
        /// fixed-size marshaling.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void IComEllipse.GetElement15(
            [Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void IComEllipse.SetElement15(
            [In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        /// <summary>
        /// The getter and setter each carry their own MarshalAs, so the point crosses as an
        /// interface in both directions.
        /// </summary>
        extern IComPoint IComEllipse.CenterPoint
        {
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }

        /// <summary>
        /// A plain double needs only [param: In] on the setter.
        /// </summary>
        extern double IComEllipse.MajorRadius
        {
            get;
            [param: In]
            set;
        }

        /// <summary>
        /// Same interface marshaling on both accessors as CenterPoint; V below follows the same
        /// pattern.
        /// </summary>
        extern IComVector IComEllipse.U
        {
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }

        extern IComVector IComEllipse.V
        {
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }

        /// <summary>
        /// Normal is part of IComEllipse, so it needs a slot here as well as the public method.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComVector IComEllipse.Normal();

        /// <summary>
        /// Unlike the public layout, MinorRadius sits directly after Normal in this interface's
        /// slots.
        /// </summary>
        extern double IComEllipse.MinorRadius
        {
            get;
            [param: In]
            set;
        }

        /// <summary>
        /// Keeps ref on the SafeArray parameter, so the caller's array may be replaced through this
        /// slot too.
        /// </summary>
        extern void IComEllipse.SetElements(
            [In] ref Array Doubles);

        /// <summary>
        /// SetElements and GetElements close the IComEllipse slot list. No 13- or 10-element forms
        /// are declared for this interface.
        /// </summary>
        extern Array IComEllipse.GetElements();
        #endregion

        #region Explicit ComGeoBase Member Implementation

        /// <summary>
        /// ComGeoBase carries only the shared base members: assign, clone, type, events and the
        /// 15-element pair.
        /// </summary>
        extern void ComGeoBase.AssignFrom(
            [In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);

        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object ComGeoBase.Clone();

        extern geoElementType ComGeoBase.Type { get; }

        extern bool ComGeoBase.EventsEnabled
        {
            get;
            [param: In]
            set;
        }

        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void ComGeoBase.GetElement15(
            [Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void ComGeoBase.SetElement15(
            [In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        #endregion

        #region Explicit ComGeoBounded Member Implementation

        /// <summary>
        /// ComGeoBounded repeats the base members and then adds the extremity, length, trim, box,
        /// point-on and snap members.
        /// </summary>
        extern void ComGeoBounded.AssignFrom(
            [In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);

        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object ComGeoBounded.Clone();

        extern geoElementType ComGeoBounded.Type { get; }

        extern bool ComGeoBounded.EventsEnabled
        {
            get;
            [param: In]
            set;
        }

        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void ComGeoBounded.GetElement15(
            [Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void ComGeoBounded.SetElement15(
            [In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        /// <summary>
        /// From here on are the members that ComGeoBounded adds beyond the base set. Each one
        /// matches a public member of the same name.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComPoint ComGeoBounded.ExtremityPoint([In] geoExtremityType Extremity);

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComVector ComGeoBounded.ExtremityTangent([In] geoExtremityType Extremity);

        extern void ComGeoBounded.Reverse();

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComPoint ComGeoBounded.PointAlong([In] double Length);

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComVector ComGeoBounded.TangentAlong([In] double Length);

        extern double ComGeoBounded.Length { get; }

        extern double ComGeoBounded.LengthAlong(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint pVal);

        extern void ComGeoBounded.Limit(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint pTrimPt,
            [In] geoExtremityType Extremity);

        extern void ComGeoBounded.Box(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt,
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);

        /// <summary>
        /// As in the public form, PtOnEle is ref with In and Out, so the caller's point reference
        /// may be replaced.
        /// </summary>
        extern bool ComGeoBounded.IsPointOn(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint Pt,
            [In] double InsideTolerance,
            [In] double OutsideTolerance,
            [Out, In, MarshalAs(UnmanagedType.Interface)] ref IComPoint PtOnEle);

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComPoint ComGeoBounded.SnapPoint([In] geoSnapType Snap);

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComVector ComGeoBounded.SnapTangent([In] geoSnapType Snap);
        #endregion

        #region Explicit ComGeoBoundUnbound Member Implementation

        /// <summary>
        /// ComGeoBoundUnbound repeats every ComGeoBounded member and adds Unbound as its last slot.
        /// </summary>
        extern void ComGeoBoundUnbound.AssignFrom(
            [In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);

        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object ComGeoBoundUnbound.Clone();

        extern geoElementType ComGeoBoundUnbound.Type { get; }

        extern bool ComGeoBoundUnbound.EventsEnabled
        {
            get;
            [param: In]
            set;
        }

        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void ComGeoBoundUnbound.GetElement15(
            [Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void ComGeoBoundUnbound.SetElement15(
            [In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComPoint ComGeoBoundUnbound.ExtremityPoint([In] geoExtremityType Extremity);

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComVector ComGeoBoundUnbound.ExtremityTangent([In] geoExtremityType Extremity);

        extern void ComGeoBoundUnbound.Reverse();

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComPoint ComGeoBoundUnbound.PointAlong([In] double Length);

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComVector ComGeoBoundUnbound.TangentAlong([In] double Length);

        extern double ComGeoBoundUnbound.Length { get; }

        extern double ComGeoBoundUnbound.LengthAlong(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint pVal);

        extern void ComGeoBoundUnbound.Limit(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint pTrimPt,
            [In] geoExtremityType Extremity);

        extern void ComGeoBoundUnbound.Box(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt,
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);

        extern bool ComGeoBoundUnbound.IsPointOn(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint Pt,
            [In] double InsideTolerance,
            [In] double OutsideTolerance,
            [Out, In, MarshalAs(UnmanagedType.Interface)] ref IComPoint PtOnEle);

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComPoint ComGeoBoundUnbound.SnapPoint([In] geoSnapType Snap);

        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComVector ComGeoBoundUnbound.SnapTangent([In] geoSnapType Snap);

        /// <summary>
        /// This is the only member ComGeoBoundUnbound has beyond the bounded set.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object ComGeoBoundUnbound.Unbound();
        #endregion

        #region IClone and IPlot Methods

        /// <summary>
        /// IClone has Clone as its only member here, sharing the IDispatch return form.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object IClone.Clone();

        /// <summary>
        /// The public Plot writes to the given display output. IDisplay gets its own explicit slot
        /// further down.
        /// </summary>
        public virtual extern void Plot(
            [MarshalAs(UnmanagedType.Interface)] IDisplayOutput pDisplayOutput);
        #endregion

        #region IManipulation Methods

        /// <summary>
        /// IManipulation starts with its own Clone slot before the transform methods.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object IManipulation.Clone();

        /// <summary>
        /// When Copy is true the result is a new transformed object; otherwise the call acts on
        /// this object. Either way the result comes back as IDispatch.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ManipulateByMatrix(
            [In, MarshalAs(UnmanagedType.Interface)] IComMatrix Matrix,
            [In] bool Copy);

        /// <summary>
        /// Has the same Copy semantics as ManipulateByMatrix, but reflects through a point rather
        /// than applying a matrix.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object SymmetryByPoint(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint Point,
            [In] bool Copy);

        /// <summary>
        /// Reflects through a line and keeps the Copy flag.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object SymmetryByLine(
            [In, MarshalAs(UnmanagedType.Interface)] IComLine Line,
            [In] bool Copy);

        /// <summary>
        /// Takes a matrix like ManipulateByMatrix and keeps the Copy flag.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Mirror(
            [In, MarshalAs(UnmanagedType.Interface)] IComMatrix Matrix,
            [In] bool Copy);

        /// <summary>
        /// The projections and ScaleXYZ have no Copy flag, so the returned object is the only form
        /// of the result shown.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ProjectZ(
            [In, MarshalAs(UnmanagedType.Interface)] IComMatrix Matrix);

        /// <summary>
        /// Takes the same single matrix argument as ProjectZ and has no Copy flag.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ProjectW(
            [In, MarshalAs(UnmanagedType.Interface)] IComMatrix Matrix);

        /// <summary>
        /// Here the copy flag is named fCopy but is used like Copy in the other manipulation
        /// methods.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Rotate(
            [In, MarshalAs(UnmanagedType.Interface)] IComLine Line,
            [In] double Angle,
            [In] bool fCopy);

        /// <summary>
        /// Moves by the given vector. Copy chooses between a new object and this one, as elsewhere.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Translate(
            [In, MarshalAs(UnmanagedType.Interface)] IComVector Vector,
            [In] bool Copy);

        /// <summary>
        /// Uses a single uniform factor about CenterPoint; ScaleXYZ takes one factor per axis
        /// instead.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Scale(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint CenterPoint,
            [In] double Factor,
            [In] bool Copy);

        /// <summary>
        /// Takes three separate factors, for example 2, 1, 1 to stretch along X only about
        /// CenterPoint. It has no Copy flag.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ScaleXYZ(
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint CenterPoint,
            [In] double FactorX,
            [In] double FactorY,
            [In] double FactorZ);
        #endregion

        #region IPersistStream Methods

        /// <summary>
        /// By the IPersistStream contract, this reports the class identifier so a reader knows
        /// which class to create before calling Load.
        /// </summary>
        public virtual extern void GetClassID(out Guid pClassID);

        /// <summary>
        /// Declared void, so the HRESULT from the standard IPersistStream IsDirty is not returned.
        /// A success return that means "not dirty" cannot be seen here.
        /// </summary>
        public virtual extern void IsDirty();

        /// <summary>
        /// Reads the object's state from the stream. It is the reader for what Save writes.
        /// </summary>
        public virtual extern void Load(
            [In, MarshalAs(UnmanagedType.Interface)] IStream pstm);

        /// <summary>
        /// By the IPersistStream contract, a nonzero fClearDirty resets the dirty flag after a
        /// successful save.
        /// </summary>
        public virtual extern void Save(
            [In, MarshalAs(UnmanagedType.Interface)] IStream pstm,
            [In] int fClearDirty);

        /// <summary>
        /// Gives the upper bound on bytes Save will write; use it to size the stream before saving.
        /// </summary>
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        #endregion

        #region IDisplay and IDigitize Methods

        /// <summary>
        /// IDisplay's own slot for Plot. It carries the same parameter marshaling as the public
        /// method.
        /// </summary>
        extern void IDisplay.Plot(
            [MarshalAs(UnmanagedType.Interface)] IDisplayOutput pDisplayOutput);

        /// <summary>
        /// Takes a view matrix, unlike Box3D, and the two points are passed by value as [In]
        /// interfaces, as in Box.
        /// </summary>
        public virtual extern void Box2D(
            [In, MarshalAs(UnmanagedType.Interface)] IDisplayOutput pDisplayOutput,
            [In, MarshalAs(UnmanagedType.Interface)] IComMatrix pViewMatrix,
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt,
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);

        /// <summary>
        /// Has no view matrix, so only the display output and the two points are passed.
        /// </summary>
        public virtual extern void Box3D(
            [In, MarshalAs(UnmanagedType.Interface)] IDisplayOutput pDisplayOutput,
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt,
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);

        /// <summary>
        /// The Completely flag is passed through with the view matrix and the box corners. A single
        /// bool comes back.
        /// </summary>
        public virtual extern bool InBox(
            [In, MarshalAs(UnmanagedType.Interface)] IDisplayOutput pDisplayOutput,
            [In, MarshalAs(UnmanagedType.Interface)] IComMatrix pViewMatrix,
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt,
            [In, MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt,
            [In] bool Completely);

        /// <summary>
        /// pMask is in/out, so the engine reads the caller's mask and may change it.
        /// </summary>
        public virtual extern void Mask(
            [In, MarshalAs(UnmanagedType.Interface)] GraphicObjectMasks pMasks,
            [In, Out] ref MASK128 pMask);

        /// <summary>
        /// Returns a SafeArray of DIGITIZEITEM records; cast the elements to that struct type.
        /// </summary>
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_RECORD, SafeArrayUserDefinedSubType = typeof(DIGITIZEITEM))]
        public virtual extern Array DigitizeAllPoints(
            [In, MarshalAs(UnmanagedType.Interface)] IComMatrix pIMatrix,
            [In, MarshalAs(UnmanagedType.Interface)] IComLine pILine,
            [In] double MaxDistance);
        #endregion
    }
}
