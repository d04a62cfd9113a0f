/*
 * Exposes one native point object to managed code through several COM interfaces at once.
 * Coordinates can be read or written as separate X, Y and Z values, as 3- or 15-element double
 * arrays, as a variant array, or through a raw pointer. All members act on the one underlying
 * native object, and each is an extern call with no managed logic. Explicit interface members are
 * reached only through a reference of that interface type. The public members with the same names
 * are reached through the class.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
	[ComImport, DefaultMember("data"), Guid("7BC728B8-8949-4FA9-BD2E-35CD4A8D52FF"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
	public partial class PointClass : IPoint, Point, IPointInternal, EspritGeometryBase.IComPoint
	{
		/// <summary>
		/// The array crosses with a constant size of 15 doubles. [Out] means values flow only from
		/// native to managed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743820), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public virtual extern void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		/// <summary>
		/// Mirror of GetElement: [In] copies the 15 doubles to the native side only, and nothing is
		/// written back.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743821), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public virtual extern void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
		public virtual extern void FireProgrammableEvent();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(103)]
		public virtual extern void GetXyz(out double px, out double py, out double pz);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(104)]
		public virtual extern void SetXyz([In] double X, [In] double Y, [In] double Z);

		/// <summary>
		/// Explicit implementation: a call through an IPointInternal reference goes to that
		/// interface's slot, not to the public GetXyz.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPointInternal.GetXyz(out double px, out double py, out double pz);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPointInternal.SetXyz([In] double X, [In] double Y, [In] double Z);

		/// <summary>
		/// Takes a raw native pointer instead of out parameters. The caller owns the memory behind
		/// Pt and must keep it valid for the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetCXyz([In, Out] IntPtr Pt);

		/// <summary>
		/// Accepts any geometry base object as an interface pointer, so the source need not be a
		/// PointClass.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);

		/// <summary>
		/// The copy comes back typed as object over IDispatch, so callers cast it to the point
		/// interface they need.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Clone();

		/// <summary>
		/// Read-only; no setter is declared, so the element type cannot be changed through this
		/// property.
		/// </summary>
		public virtual extern EspritGeometryBase.geoElementType Type
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		public virtual extern bool EventsEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public virtual extern void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public virtual extern void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		/// <summary>
		/// X, Y and Z here exist only on the IComPoint view. Code holding a PointClass reference
		/// must cast to IComPoint to use them.
		/// </summary>
		extern double EspritGeometryBase.IComPoint.X
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern double EspritGeometryBase.IComPoint.Y
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern double EspritGeometryBase.IComPoint.Z
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// Same explicit-interface routing as the IPointInternal pair, but through the IComPoint
		/// slot.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.IComPoint.SetXyz([In] double X, [In] double Y, [In] double Z);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void EspritGeometryBase.IComPoint.GetXyz(out double pX, out double pY, out double pZ);

		/// <summary>
		/// Three-element form: the array crosses with a constant size of 3 doubles instead of 15.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public virtual extern void SetElement3([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 3)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public virtual extern void GetElement3([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 3)] double[] Ele);

		/// <summary>
		/// IsSame takes no tolerance argument. When the caller must choose the comparison distance,
		/// use IsSameTolerance below.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsSame([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint ComparePoint);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsSameTolerance([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint ComparePoint, [In] double Tolerance);

		/// <summary>
		/// Passed by reference as a SAFEARRAY, so the native side may replace the array the
		/// caller's variable refers to.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetElements([In] ref Array Doubles);

		/// <summary>
		/// Returns the values as a general Array, so callers must cast it to the element type they
		/// expect.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern Array GetElements();
	}
}
