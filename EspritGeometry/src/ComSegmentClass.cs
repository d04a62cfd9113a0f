/*
 * Wraps a native COM segment object. Every member is an extern InternalCall with no managed body,
 * so each call is passed by the runtime to the native object created from the class's Guid. The
 * same operations appear twice. The public virtual members carry DispIds for late-bound callers.
 * Explicit implementations serve each base interface, so a caller holding the object as
 * ComGeoBase, ComGeoBounded or ComGeoBoundUnbound binds to that interface's own slot. Points,
 * vectors, lines and matrices cross as COM interface pointers, fixed element blocks as native
 * double arrays, and transformed results come back as IDispatch objects. The class also takes part
 * in stream persistence and display output, and it names _IOnModifyEvent as its event source,
 * listed as a null-terminated assembly-qualified name.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritGeometry
{
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("169FA4A0-D713-4500-AC80-695FB898FFD7")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0, Culture=neutral, PublicKeyToken=null\0\0")]
	[ComImport]
	public partial class ComSegmentClass : EspritGeometryBase.IComSegment, ComSegment, _IOnModifyEvent_Event, EspritGeometryBase.ComGeoBase, EspritGeometryBase.ComGeoBounded, EspritGeometryBase.ComGeoBoundUnbound, EspritConstants.IClone, EspritGeometryBase.IManipulation, IPersistStream, EspritGraphicsIO.IDisplay, EspritGraphicsIO.IDigitize
	{
		/// <summary>
		/// Copies from any object exposing ComGeoBase, not only from segments, because the
		/// parameter is typed as that base interface.
		/// </summary>
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AssignFrom([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);

		/// <summary>
		/// The copy comes back as an IDispatch pointer typed object, so callers must cast it to a
		/// segment interface before use. Clone is declared again for each base interface, IClone
		/// and IManipulation below, each bound to that interface's slot.
		/// </summary>
		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Clone();

		/// <summary>
		/// Read-only: only a getter is declared, so the element kind cannot be changed through this
		/// member.
		/// </summary>
		[DispId(3)]
		public virtual extern EspritGeometryBase.geoElementType Type
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		/// <summary>
		/// The getter and setter are separate InternalCall entries, so reading and writing the flag
		/// each make their own call into the COM object.
		/// </summary>
		[DispId(4)]
		public virtual extern bool EventsEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// The caller allocates the array, the call fills it, and the caller reads it afterwards.
		/// It is marshaled as a native block of 15 doubles, so pass an array of at least 15
		/// elements.
		/// </summary>
		[DispId(5)]
		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetElement15([Out][MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0)] double[] Ele);

		/// <summary>
		/// Sends a 15-double block inward only. [In] means nothing is copied back to the managed
		/// array after the call.
		/// </summary>
		[DispId(6)]
		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetElement15([In][MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0)] double[] Ele);

		/// <summary>
		/// The geoExtremityType argument selects which end is reported. The result is returned as a
		/// point interface rather than as raw coordinates.
		/// </summary>
		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern EspritGeometryBase.IComPoint ExtremityPoint([In] EspritGeometryBase.geoExtremityType Extremity);

		/// <summary>
		/// Companion to ExtremityPoint. It takes the same extremity selector and returns a vector
		/// interface.
		/// </summary>
		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern EspritGeometryBase.IComVector ExtremityTangent([In] EspritGeometryBase.geoExtremityType Extremity);

		/// <summary>
		/// Takes and returns nothing, so its only effect can be on the object's own state.
		/// </summary>
		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Reverse();

		/// <summary>
		/// Takes a distance along the element as a double and returns a point interface.
		/// LengthAlong does the reverse, taking a point and returning a double.
		/// </summary>
		[DispId(13)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern EspritGeometryBase.IComPoint PointAlong([In] double Length);

		/// <summary>
		/// Same distance argument as PointAlong, but yields a vector interface.
		/// </summary>
		[DispId(14)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern EspritGeometryBase.IComVector TangentAlong([In] double Length);

		/// <summary>
		/// Read-only: no setter is declared.
		/// </summary>
		[DispId(15)]
		public virtual extern double Length
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		/// <summary>
		/// Maps a point interface to a distance, the reverse direction of PointAlong.
		/// </summary>
		[DispId(16)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern double LengthAlong([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pVal);

		/// <summary>
		/// Takes a trim point and an extremity selector and returns nothing, so any result can only
		/// show in the object's own state.
		/// </summary>
		[DispId(17)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Limit([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pTrimPt, [In] EspritGeometryBase.geoExtremityType Extremity);

		/// <summary>
		/// Both corner points are passed in and nothing is returned, so bounds can only reach the
		/// caller through the two point objects supplied. Pass live point objects here.
		/// </summary>
		[DispId(18)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Box([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);

		/// <summary>
		/// Two tolerances are passed separately from the point. PtOnEle is a ref in/out interface,
		/// so after the call the caller's variable may refer to a different point object than the
		/// one passed.
		/// </summary>
		[DispId(19)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsPointOn([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Pt, [In] double InsideTolerance, [In] double OutsideTolerance, [MarshalAs(UnmanagedType.Interface), In, Out] ref EspritGeometryBase.IComPoint PtOnEle);

		/// <summary>
		/// The snap kind is chosen by the geoSnapType argument, and the result is a point
		/// interface.
		/// </summary>
		[DispId(20)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern EspritGeometryBase.IComPoint SnapPoint([In] EspritGeometryBase.geoSnapType Snap);

		/// <summary>
		/// Tangent counterpart of SnapPoint, using the same snap selector.
		/// </summary>
		[DispId(21)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern EspritGeometryBase.IComVector SnapTangent([In] EspritGeometryBase.geoSnapType Snap);

		/// <summary>
		/// Returns an IDispatch pointer typed object, so the caller must cast it to use any
		/// specific interface.
		/// </summary>
		[DispId(30)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Unbound();

		/// <summary>
		/// Both accessors pass a point interface pointer: the getter returns one and the setter
		/// sends one in.
		/// </summary>
		[DispId(40)]
		public virtual extern EspritGeometryBase.IComPoint StartPoint
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		/// <summary>
		/// Same accessor shape as StartPoint, for the other end.
		/// </summary>
		[DispId(41)]
		public virtual extern EspritGeometryBase.IComPoint EndPoint
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		/// <summary>
		/// A 9-double block, separate from the 15-double block used by the base-interface element
		/// methods. Supply at least 9 elements.
		/// </summary>
		[DispId(42)]
		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetElement9([In][MarshalAs(UnmanagedType.LPArray, SizeConst = 9, SizeParamIndex = 0)] double[] Ele);

		/// <summary>
		/// The caller allocates a 9-element array, and the call fills it for reading afterwards.
		/// </summary>
		[DispId(43)]
		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetElement9([Out][MarshalAs(UnmanagedType.LPArray, SizeConst = 9, SizeParamIndex = 0)] double[] Ele);

		/// <summary>
		/// Returns a vector interface. PutVector below is the matching input, declared as a method
		/// rather than as a property.
		/// </summary>
		[DispId(44)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern EspritGeometryBase.IComVector GetVector();

		/// <summary>
		/// Sends a vector interface in and returns nothing.
		/// </summary>
		[DispId(45)]
		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void PutVector([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector pVal);

		/// <summary>
		/// The parameter is typed as the segment interface rather than this class, so any object
		/// exposing IComSegment can be compared.
		/// </summary>
		[DispId(46)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsCoincident([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComSegment pSegment);

		/// <summary>
		/// The array is passed by ref, so the marshaler may copy changes back into the caller's
		/// reference after the call.
		/// </summary>
		[DispId(47)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetElements([In] ref Array Doubles);

		/// <summary>
		/// The signature carries no length or rank, so callers must check the returned array's
		/// bounds before indexing.
		/// </summary>
		[DispId(48)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern Array GetElements();

		/// <summary>
		/// From here to the IClone member, each base-interface member is declared again as an
		/// explicit implementation without a DispId. A call made through a ComGeoBase reference
		/// binds to these entries, not to the public virtual members above.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBase.AssignFrom([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		extern object EspritGeometryBase.ComGeoBase.Clone();

		/// <summary>
		/// Reached only through a ComGeoBase reference. Like the public property it is read-only.
		/// </summary>
		extern EspritGeometryBase.geoElementType EspritGeometryBase.ComGeoBase.Type
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		/// <summary>
		/// ComGeoBase view of the events flag, with its own getter and setter entries.
		/// </summary>
		extern bool EspritGeometryBase.ComGeoBase.EventsEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// Same 15-double out-array rule as the public GetElement15.
		/// </summary>
		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBase.GetElement15([Out][MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0)] double[] Ele);

		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBase.SetElement15([In][MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0)] double[] Ele);

		/// <summary>
		/// Start of the ComGeoBounded set. It repeats the ComGeoBase members and then adds the
		/// extremity, length, trim and snap operations.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBounded.AssignFrom([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		extern object EspritGeometryBase.ComGeoBounded.Clone();

		extern EspritGeometryBase.geoElementType EspritGeometryBase.ComGeoBounded.Type
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern bool EspritGeometryBase.ComGeoBounded.EventsEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBounded.GetElement15([Out][MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0)] double[] Ele);

		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBounded.SetElement15([In][MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBounded.ExtremityPoint([In] EspritGeometryBase.geoExtremityType Extremity);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBounded.ExtremityTangent([In] EspritGeometryBase.geoExtremityType Extremity);

		/// <summary>
		/// Reached only through a ComGeoBounded reference, and, like the public Reverse, acts only
		/// on the object itself.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBounded.Reverse();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBounded.PointAlong([In] double Length);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBounded.TangentAlong([In] double Length);

		extern double EspritGeometryBase.ComGeoBounded.Length
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern double EspritGeometryBase.ComGeoBounded.LengthAlong([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pVal);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBounded.Limit([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pTrimPt, [In] EspritGeometryBase.geoExtremityType Extremity);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBounded.Box([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);

		/// <summary>
		/// Same ref PtOnEle behaviour as the public IsPointOn: the caller's variable may be
		/// replaced.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool EspritGeometryBase.ComGeoBounded.IsPointOn([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Pt, [In] double InsideTolerance, [In] double OutsideTolerance, [MarshalAs(UnmanagedType.Interface), In, Out] ref EspritGeometryBase.IComPoint PtOnEle);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBounded.SnapPoint([In] EspritGeometryBase.geoSnapType Snap);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBounded.SnapTangent([In] EspritGeometryBase.geoSnapType Snap);

		/// <summary>
		/// Start of the ComGeoBoundUnbound set. It repeats the ComGeoBounded members and adds
		/// Unbound.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBoundUnbound.AssignFrom([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		extern object EspritGeometryBase.ComGeoBoundUnbound.Clone();

		extern EspritGeometryBase.geoElementType EspritGeometryBase.ComGeoBoundUnbound.Type
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern bool EspritGeometryBase.ComGeoBoundUnbound.EventsEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBoundUnbound.GetElement15([Out][MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0)] double[] Ele);

		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBoundUnbound.SetElement15([In][MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBoundUnbound.ExtremityPoint([In] EspritGeometryBase.geoExtremityType Extremity);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBoundUnbound.ExtremityTangent([In] EspritGeometryBase.geoExtremityType Extremity);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBoundUnbound.Reverse();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBoundUnbound.PointAlong([In] double Length);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBoundUnbound.TangentAlong([In] double Length);

		extern double EspritGeometryBase.ComGeoBoundUnbound.Length
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern double EspritGeometryBase.ComGeoBoundUnbound.LengthAlong([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pVal);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBoundUnbound.Limit([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pTrimPt, [In] EspritGeometryBase.geoExtremityType Extremity);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.ComGeoBoundUnbound.Box([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);

		/// <summary>
		/// Through this interface the PtOnEle variable may also be replaced by the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool EspritGeometryBase.ComGeoBoundUnbound.IsPointOn([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Pt, [In] double InsideTolerance, [In] double OutsideTolerance, [MarshalAs(UnmanagedType.Interface), In, Out] ref EspritGeometryBase.IComPoint PtOnEle);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBoundUnbound.SnapPoint([In] EspritGeometryBase.geoSnapType Snap);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBoundUnbound.SnapTangent([In] EspritGeometryBase.geoSnapType Snap);

		/// <summary>
		/// Of the three base interfaces, only ComGeoBoundUnbound declares Unbound, so a
		/// ComGeoBounded reference cannot reach it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		extern object EspritGeometryBase.ComGeoBoundUnbound.Unbound();

		/// <summary>
		/// IClone is implemented explicitly, so a caller holding only an IClone reference still
		/// reaches a Clone entry.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		extern object EspritConstants.IClone.Clone();

		/// <summary>
		/// IManipulation has its own Clone entry, separate from the other Clone declarations.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		extern object EspritGeometryBase.IManipulation.Clone();

		/// <summary>
		/// The manipulation methods from here to ScaleXYZ carry no DispId. Each returns an
		/// IDispatch pointer typed object that must be cast before use. The Copy flag is passed
		/// straight through.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ManipulateByMatrix([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);

		/// <summary>
		/// Takes a point interface and the same Copy flag as the other manipulation methods.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object SymmetryByPoint([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Point, [In] bool Copy);

		/// <summary>
		/// Takes a line interface instead of a point and passes the Copy flag through.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object SymmetryByLine([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] bool Copy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Mirror([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);

		/// <summary>
		/// Takes only a matrix and has no Copy flag, unlike the symmetry and mirror methods.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ProjectZ([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);

		/// <summary>
		/// Same shape as ProjectZ: a matrix in, an IDispatch object out.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ProjectW([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);

		/// <summary>
		/// The angle is passed as a raw double. The Copy flag here is named fCopy.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Rotate([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] double Angle, [In] bool fCopy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Translate([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector Vector, [In] bool Copy);

		/// <summary>
		/// A single factor applies to all axes about the centre point.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Scale([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double Factor, [In] bool Copy);

		/// <summary>
		/// Separate X, Y and Z factors are given, and unlike Scale there is no Copy flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ScaleXYZ([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double FactorX, [In] double FactorY, [In] double FactorZ);

		/// <summary>
		/// The class id is written to an out Guid rather than returned.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		/// <summary>
		/// Reads the object's state from a COM IStream supplied by the caller.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);

		/// <summary>
		/// fClearDirty is an int, not a bool, so pass 0 or a nonzero value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		/// <summary>
		/// The size is written to an out _ULARGE_INTEGER struct, not returned as a long.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		/// <summary>
		/// Sends output to the supplied display output interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Plot([MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IPlot0000);

		/// <summary>
		/// Takes a view matrix in addition to the display output and the two corner points. Box3D
		/// below takes no matrix.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Box2D([In][MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0000, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);

		/// <summary>
		/// Like Box2D but without a view matrix. The corners can only reach the caller through the
		/// point objects passed in.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Box3D([In][MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0001, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);

		/// <summary>
		/// The Completely flag is passed through with the view matrix and box corners, and the
		/// result is a bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool InBox([In][MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0002, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt, [In] bool Completely);

		/// <summary>
		/// MASK128 is passed by ref in and out, so the caller's struct can be updated by the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Mask([In][MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.GraphicObjectMasks pMasks, [In][Out] ref EspritGraphicsIO.MASK128 pMask);

		/// <summary>
		/// Returns a SAFEARRAY of DIGITIZEITEM records, which the marshaler converts to a managed
		/// Array. Callers must cast its elements to that struct type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_RECORD, SafeArrayUserDefinedSubType = typeof(EspritGraphicsIO.DIGITIZEITEM))]
		public virtual extern Array DigitizeAllPoints([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pIMatrix, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine pILine, [In] double MaxDistance);
	}
}
