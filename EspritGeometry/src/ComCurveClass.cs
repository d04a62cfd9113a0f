/*
 * Wraps a native COM curve object for .NET code. Because the class is ComImport with a Guid and
 * FCanCreate, `new ComCurveClass()` makes the runtime create the native object through COM. Every
 * member is an extern InternalCall with a runtime code type, so each call is forwarded straight to
 * that object and no managed logic runs here. The class declares no fields, so all curve state
 * lives in the native object. Public virtual members carry DispIds for late-bound callers, while
 * the explicit members serve calls made through the ComGeoBounded, IClone, IManipulation and
 * IDisplay references. Events are exposed through COM connection points for the _IOnModifyEvent
 * source interface.
 */
namespace EspritGeometry
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EspritConstants;
    using EspritGeometryBase;
    using EspritGraphicsIO;

    [ComImport]
    [Guid("AECC806E-D50E-42C6-8BAF-7D0349EB498F")]
    [ComSourceInterfaces(typeof(_IOnModifyEvent))]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public partial class ComCurveClass : IComCurve, ComCurve, _IOnModifyEvent_Event, ComGeoBounded, IClone, IPlot, IManipulation, IPersistStream, IDisplay, IDigitize
    {
        /// <summary>
        /// The argument crosses as a plain COM interface pointer to the ComGeoBase, and the call
        /// returns nothing, so any effect lands on the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        public virtual extern void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);
        /// <summary>
        /// The copy comes back as an IDispatch pointer typed as object, so callers must cast it to
        /// the curve or base interface they need before using it.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Clone();
        /// <summary>
        /// Read-only; the geoElementType value is read from the native object on each access, with
        /// no managed caching.
        /// </summary>
        public virtual extern geoElementType Type
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(3)]
            get;
        }
        /// <summary>
        /// The getter and setter share DispId 4, which makes them the get/put pair of one
        /// late-bound property.
        /// </summary>
        public virtual extern bool EventsEnabled
        {
            [DispId(4)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(4)]
            [param: In]
            set;
        }
        /// <summary>
        /// The caller must allocate the array, which is marshaled as a C-style pointer to exactly
        /// 15 doubles; Out lets values written by the native side reach the managed array. FHidden
        /// keeps it out of type-library browsers but does not block calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(5)]
        public virtual extern void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        /// <summary>
        /// In-only, so the 15 doubles go one way and anything the native side changes in the buffer
        /// is not copied back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(6)]
        public virtual extern void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        /// <summary>
        /// Each call returns a new interface reference from the native side, and the extremity enum
        /// selects which end is asked for.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern IComPoint ExtremityPoint([In] geoExtremityType Extremity);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(11)]
        public virtual extern IComVector ExtremityTangent([In] geoExtremityType Extremity);
        /// <summary>
        /// Returns nothing, so any reversal is visible only in later queries on the same native
        /// object.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Reverse();
        /// <summary>
        /// The Length argument is a distance passed by value and is separate from the Length
        /// property below.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComPoint PointAlong([In] double Length);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern IComVector TangentAlong([In] double Length);
        public virtual extern double Length
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(15)]
            get;
        }
        /// <summary>
        /// The point crosses as an interface pointer, and the distance comes back as the double
        /// return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(16)]
        public virtual extern double LengthAlong([In, MarshalAs(UnmanagedType.Interface)] IComPoint pVal);
        /// <summary>
        /// The trim point and the extremity enum are both in-only and there is no result, so the
        /// outcome shows only in the curve's later state.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Limit([In, MarshalAs(UnmanagedType.Interface)] IComPoint pTrimPt, [In] geoExtremityType Extremity);
        /// <summary>
        /// It returns nothing and both points are in-only references, so any box it computes can
        /// reach the caller only through calls made on those point objects.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Box([In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [In, MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);
        /// <summary>
        /// PtOnEle is passed by ref in both directions, so the native side may replace the caller's
        /// variable with a different point interface. The bool return and the replaced point are
        /// separate outputs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(19)]
        public virtual extern bool IsPointOn([In, MarshalAs(UnmanagedType.Interface)] IComPoint Pt, [In] double InsideTolerance, [In] double OutsideTolerance, [MarshalAs(UnmanagedType.Interface), In, Out] ref IComPoint PtOnEle);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern IComPoint SnapPoint([In] geoSnapType Snap);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern IComVector SnapTangent([In] geoSnapType Snap);
        /// <summary>
        /// Knots and Vertex are ref Array, so the native side may hand back different arrays in the
        /// caller's variables. The scalar arguments are passed by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(40)]
        public virtual extern void SetElements(int Degree, [In] int VertexDataSize, [In, Out] ref Array Knots, [In, Out] ref Array Vertex, bool Rational, bool Periodic, double Start, double End);
        /// <summary>
        /// Every parameter is ref, so C# requires each variable to be initialized before the call,
        /// and each may come back overwritten with the native values.
        /// </summary>
        [DispId(41)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetElements([In, Out] ref int Degree, [In, Out] ref Array Knots, [In, Out] ref Array Vertex, [In, Out] ref bool Rational, [In, Out] ref bool Periodic, [In, Out] ref double Start, [In, Out] ref double End);
        /// <summary>
        /// The result is a SAFEARRAY of IDispatch pointers declared as ComGeoBase, so each element
        /// needs a cast before use.
        /// </summary>
        [DispId(42)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(ComGeoBase))]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Array Approximation([In] bool iUseDefaultSettings, [In] double iTolerance, [In] bool iSegmentOnly);
        /// <summary>
        /// Explicit members below answer calls made through a ComGeoBounded reference; the runtime
        /// sends them through that interface on the native object rather than through IComCurve.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void ComGeoBounded.AssignFrom([MarshalAs(UnmanagedType.Interface), In] ComGeoBase pGeoBase);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object ComGeoBounded.Clone();
        extern geoElementType ComGeoBounded.Type
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        extern bool ComGeoBounded.EventsEnabled
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            set;
        }
        /// <summary>
        /// This is the same fixed 15-double Out buffer rule as the public member, reached through
        /// the ComGeoBounded interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void ComGeoBounded.GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void ComGeoBounded.SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComPoint ComGeoBounded.ExtremityPoint([In] geoExtremityType Extremity);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComVector ComGeoBounded.ExtremityTangent([In] geoExtremityType Extremity);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void ComGeoBounded.Reverse();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComPoint ComGeoBounded.PointAlong([In] double Length);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern IComVector ComGeoBounded.TangentAlong([In] double Length);
        extern double ComGeoBounded.Length
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern double ComGeoBounded.LengthAlong([In, MarshalAs(UnmanagedType.Interface)] IComPoint pVal);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void ComGeoBounded.Limit([In, MarshalAs(UnmanagedType.Interface)] IComPoint pTrimPt, [In] geoExtremityType Extremity);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void ComGeoBounded.Box([In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [MarshalAs(UnmanagedType.Interface), In] IComPoint MaxPt);
        /// <summary>
        /// PtOnEle is marked Out as well as In here, but it is still a ref, so the caller's
        /// variable can be replaced just as in the public member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern bool ComGeoBounded.IsPointOn([MarshalAs(UnmanagedType.Interface), In] IComPoint Pt, [In] double InsideTolerance, [In] double OutsideTolerance, [Out, MarshalAs(UnmanagedType.Interface), In] ref IComPoint PtOnEle);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern IComPoint ComGeoBounded.SnapPoint([In] geoSnapType Snap);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern IComVector ComGeoBounded.SnapTangent([In] geoSnapType Snap);
        /// <summary>
        /// The class declares four Clone members, each reached through a different interface. Which
        /// one runs depends on the static type of the reference used.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object IClone.Clone();
        /// <summary>
        /// The public Plot serves IPlot calls, while IDisplay calls reach the explicit member
        /// further down. Both take the display output as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Plot([MarshalAs(UnmanagedType.Interface)] IDisplayOutput __MIDL__IPlot0000);
        /// <summary>
        /// This Clone serves calls made through an IManipulation reference and returns an IDispatch
        /// object like the others.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern object IManipulation.Clone();
        /// <summary>
        /// Each manipulation member returns its result as an IDispatch object, so callers cast it
        /// before use. Any Copy-dependent behavior is decided natively.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ManipulateByMatrix([MarshalAs(UnmanagedType.Interface), In] IComMatrix Matrix, [In] bool Copy);
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object SymmetryByPoint([MarshalAs(UnmanagedType.Interface), In] IComPoint Point, [In] bool Copy);
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object SymmetryByLine([MarshalAs(UnmanagedType.Interface), In] IComLine Line, [In] bool Copy);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Mirror([MarshalAs(UnmanagedType.Interface), In] IComMatrix Matrix, [In] bool Copy);
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object ProjectZ([MarshalAs(UnmanagedType.Interface), In] IComMatrix Matrix);
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object ProjectW([In, MarshalAs(UnmanagedType.Interface)] IComMatrix Matrix);
        /// <summary>
        /// Rotate names its flag fCopy rather than Copy. The angle is a plain double whose unit is
        /// set by the native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Rotate([MarshalAs(UnmanagedType.Interface), In] IComLine Line, [In] double Angle, [In] bool fCopy);
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object Translate([MarshalAs(UnmanagedType.Interface), In] IComVector Vector, [In] bool Copy);
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object Scale([MarshalAs(UnmanagedType.Interface), In] IComPoint CenterPoint, [In] double Factor, [In] bool Copy);
        /// <summary>
        /// Unlike Scale, this member takes no copy flag and has three separate factors for X, Y and
        /// Z.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object ScaleXYZ([MarshalAs(UnmanagedType.Interface), In] IComPoint CenterPoint, [In] double FactorX, [In] double FactorY, [In] double FactorZ);
        /// <summary>
        /// The out Guid is filled by the native object, so the caller receives the class ID without
        /// passing one in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetClassID(out Guid pClassID);
        /// <summary>
        /// It is declared without a return value, so its answer exists only as the HRESULT the
        /// runtime checks. Failure codes surface as exceptions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void IsDirty();
        /// <summary>
        /// The stream crosses as an IStream interface pointer, and any state read from it lands in
        /// the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is an int, treated as a COM BOOL where nonzero means true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// The size comes back through an out _ULARGE_INTEGER struct rather than a managed long.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IDisplay.Plot([MarshalAs(UnmanagedType.Interface)] IDisplayOutput __MIDL__IPlot0000);
        /// <summary>
        /// The odd parameter names stand as they are in the interface definition. The view matrix
        /// is an extra input that Box3D does not take.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Box2D([In, MarshalAs(UnmanagedType.Interface)] IDisplayOutput __MIDL__IDisplay0000, [In, MarshalAs(UnmanagedType.Interface)] IComMatrix pViewMatrix, [In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [MarshalAs(UnmanagedType.Interface), In] IComPoint MaxPt);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Box3D([In, MarshalAs(UnmanagedType.Interface)] IDisplayOutput __MIDL__IDisplay0001, [In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [MarshalAs(UnmanagedType.Interface), In] IComPoint MaxPt);
        /// <summary>
        /// Completely is passed straight to the native object, which decides what the bool result
        /// means.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool InBox([In, MarshalAs(UnmanagedType.Interface)] IDisplayOutput __MIDL__IDisplay0002, [MarshalAs(UnmanagedType.Interface), In] IComMatrix pViewMatrix, [MarshalAs(UnmanagedType.Interface), In] IComPoint MinPt, [MarshalAs(UnmanagedType.Interface), In] IComPoint MaxPt, [In] bool Completely);
        /// <summary>
        /// MASK128 is passed by ref, so the native side can read and update the caller's struct in
        /// place.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Mask([MarshalAs(UnmanagedType.Interface), In] GraphicObjectMasks pMasks, [In, Out] ref MASK128 pMask);
        /// <summary>
        /// The result is a SAFEARRAY of records, which the runtime converts to DIGITIZEITEM values.
        /// The array itself is allocated by the native side.
        /// </summary>
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(DIGITIZEITEM))]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Array DigitizeAllPoints([In, MarshalAs(UnmanagedType.Interface)] IComMatrix pIMatrix, [MarshalAs(UnmanagedType.Interface), In] IComLine pILine, [In] double MaxDistance);
    }
}
