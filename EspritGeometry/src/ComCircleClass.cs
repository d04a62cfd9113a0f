/*
 * Exposes a COM circle object to managed code: every member is an extern InternalCall declaration,
 * so each call crosses COM interop and the work is done by the COM object registered under the
 * class GUID. The DispId-tagged members form the circle's own automation interface, with get_/set_
 * pairs sharing a DispId so late-bound callers see one property. The explicit ComGeoBase, IClone
 * and IManipulation members give the same operations separate interface slots, so calls made
 * through those interface references land there. The remaining groups cover geometric
 * manipulation, stream persistence, drawing and bounds, and digitizing. Failing HRESULTs surface
 * as exceptions, because no member sets PreserveSig.
 */
using EspritConstants;
using EspritGeometryBase;
using EspritGraphicsIO;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritGeometry
{
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	[ComSourceInterfaces("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0, Culture=neutral, PublicKeyToken=null\u0000\u0000")]
	[Guid("438D6644-5549-40B3-AB87-265F467468A8")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public partial class ComCircleClass : IComCircle, ComCircle, _IOnModifyEvent_Event, ComGeoBase, IClone, IManipulation, IPersistStream, IDisplay, IDigitize
	{
		/// <summary>
		/// Takes the source geometry as a COM interface reference, so any ComGeoBase implementation
		/// can be passed, not only another circle.
		/// </summary>
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AssignFrom([In][MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);

		/// <summary>
		/// The result comes back as an IDispatch object, so callers must cast it to the circle
		/// interface they need.
		/// </summary>
		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Clone();

		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern geoElementType get_Type();

		/// <summary>
		/// Shares DispId 4 with get_EventsEnabled, making the pair one read/write property for
		/// IDispatch callers.
		/// </summary>
		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_EventsEnabled([In] bool pVal);

		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern bool get_EventsEnabled();

		/// <summary>
		/// The caller allocates the array and the marshaler copies a fixed count of 15 doubles, so
		/// pass an array of at least 15 elements.
		/// </summary>
		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		public virtual extern void GetElement15([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		/// <summary>
		/// Same fixed size of 15 as GetElement15; a shorter array cannot supply the count the
		/// marshaler expects.
		/// </summary>
		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		public virtual extern void SetElement15([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		/// <summary>
		/// Shares DispId 10 with get_CenterPoint; the point goes across as an interface reference.
		/// </summary>
		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_CenterPoint([In][MarshalAs(UnmanagedType.Interface)] IComPoint ppVal);

		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IComPoint get_CenterPoint();

		/// <summary>
		/// Shares DispId 11 with get_Radius, forming one property.
		/// </summary>
		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_Radius([In] double pVal);

		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern double get_Radius();

		/// <summary>
		/// The U and V vectors each pair a setter and getter on DispIds 12 and 13.
		/// </summary>
		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_U([In][MarshalAs(UnmanagedType.Interface)] IComVector ppVal);

		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IComVector get_U();

		[DispId(13)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_V([In][MarshalAs(UnmanagedType.Interface)] IComVector ppVal);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(13)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IComVector get_V();

		/// <summary>
		/// Uses a fixed count of 10 doubles rather than the 15 used by SetElement15, so the two
		/// array forms are not interchangeable.
		/// </summary>
		[DispId(14)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		public virtual extern void SetElement10([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 10)] double[] Ele);

		[DispId(15)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		public virtual extern void GetElement10([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 10)] double[] Ele);

		[DispId(16)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IComVector Normal();

		[DispId(17)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsCoincident([In][MarshalAs(UnmanagedType.Interface)] IComCircle pCircle);

		/// <summary>
		/// Passed by ref as an Array, so it crosses as a SAFEARRAY whose length is carried with it,
		/// unlike the fixed-size Element10 and Element15 forms.
		/// </summary>
		[DispId(18)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetElements([In] ref Array Doubles);

		/// <summary>
		/// Returns a SAFEARRAY converted to a managed Array; its length is set by the COM side.
		/// </summary>
		[DispId(19)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern Array GetElements();

		/// <summary>
		/// Explicit ComGeoBase slot with no DispId; it is reached only through a ComGeoBase-typed
		/// reference, not through the public AssignFrom.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void ComGeoBase.AssignFrom([In][MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		extern object ComGeoBase.Clone();

		/// <summary>
		/// The ComGeoBase view of Type is read-only, matching the lone get_Type on the class.
		/// </summary>
		extern geoElementType ComGeoBase.Type
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		/// <summary>
		/// The ComGeoBase view of EventsEnabled exposes both accessors, like the DispId 4 pair.
		/// </summary>
		extern bool ComGeoBase.EventsEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void ComGeoBase.GetElement15([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void ComGeoBase.SetElement15([MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)][In] double[] Ele);

		/// <summary>
		/// The public Clone, ComGeoBase.Clone, IClone.Clone and IManipulation.Clone are separate
		/// slots, one per interface that declares Clone.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		extern object IClone.Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		extern object IManipulation.Clone();

		/// <summary>
		/// Each manipulation returns its result as an IDispatch object, and the bool flag is passed
		/// unchanged to the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ManipulateByMatrix([In][MarshalAs(UnmanagedType.Interface)] IComMatrix Matrix, [In] bool Copy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object SymmetryByPoint([In][MarshalAs(UnmanagedType.Interface)] IComPoint Point, [In] bool Copy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object SymmetryByLine([In][MarshalAs(UnmanagedType.Interface)] IComLine Line, [In] bool Copy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Mirror([In][MarshalAs(UnmanagedType.Interface)] IComMatrix Matrix, [In] bool Copy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ProjectZ([In][MarshalAs(UnmanagedType.Interface)] IComMatrix Matrix);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ProjectW([In][MarshalAs(UnmanagedType.Interface)] IComMatrix Matrix);

		/// <summary>
		/// Rotate names its flag fCopy, and the angle is passed as a raw double with no conversion
		/// here.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Rotate([In][MarshalAs(UnmanagedType.Interface)] IComLine Line, [In] double Angle, [In] bool fCopy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Translate([In][MarshalAs(UnmanagedType.Interface)] IComVector Vector, [In] bool Copy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Scale([In][MarshalAs(UnmanagedType.Interface)] IComPoint CenterPoint, [In] double Factor, [In] bool Copy);

		/// <summary>
		/// ScaleXYZ takes one factor per axis and, unlike Scale, has no copy flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ScaleXYZ([In][MarshalAs(UnmanagedType.Interface)] IComPoint CenterPoint, [In] double FactorX, [In] double FactorY, [In] double FactorZ);

		/// <summary>
		/// This and the next four members follow the standard IPersistStream pattern for saving the
		/// circle to a COM IStream and loading it back.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		/// <summary>
		/// Declared void, so any success HRESULT is discarded and only a failure reaches the
		/// caller, as an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);

		/// <summary>
		/// fClearDirty is a COM BOOL carried as int; a nonzero value asks for the dirty state to be
		/// cleared after the save.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		/// <summary>
		/// Reports through the out parameter the upper bound, in bytes, that Save may write.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Plot([MarshalAs(UnmanagedType.Interface)] IDisplayOutput __MIDL__IPlot0000);

		/// <summary>
		/// The view matrix and both corner points go across as interface references to the caller's
		/// objects.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Box2D([In][MarshalAs(UnmanagedType.Interface)] IDisplayOutput __MIDL__IDisplay0000, [In][MarshalAs(UnmanagedType.Interface)] IComMatrix pViewMatrix, [In][MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [In][MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Box3D([In][MarshalAs(UnmanagedType.Interface)] IDisplayOutput __MIDL__IDisplay0001, [In][MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [In][MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);

		/// <summary>
		/// Completely is passed as a bool and decides between full containment and any overlap,
		/// judged by the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool InBox([In][MarshalAs(UnmanagedType.Interface)] IDisplayOutput __MIDL__IDisplay0002, [In][MarshalAs(UnmanagedType.Interface)] IComMatrix pViewMatrix, [In][MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [In][MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt, [In] bool Completely);

		/// <summary>
		/// The mask is passed by ref with In and Out, so the COM side may change the caller's
		/// MASK128 value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Mask([In][MarshalAs(UnmanagedType.Interface)] GraphicObjectMasks pMasks, [In][Out] ref MASK128 pMask);

		/// <summary>
		/// Returns a SAFEARRAY of VT_RECORD entries marshaled as DIGITIZEITEM structs, so each
		/// element of the managed Array is a DIGITIZEITEM; MaxDistance is passed as given.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_RECORD, SafeArrayUserDefinedSubType = typeof(DIGITIZEITEM))]
		public virtual extern Array DigitizeAllPoints([In][MarshalAs(UnmanagedType.Interface)] IComMatrix pIMatrix, [In][MarshalAs(UnmanagedType.Interface)] IComLine pILine, [In] double MaxDistance);
	}
}
