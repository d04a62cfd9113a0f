/*
 * Wraps a native plane object and forwards each transformation to it. These cover rotating about a
 * line, rotating by U, V and W angles, translating, mirroring across another plane, and activating
 * the plane.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
	[ComImport, ClassInterface(ClassInterfaceType.None), Guid("A6CFAC53-E00E-4A18-B175-759CAC605C67"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public partial class PlaneClass : IPlane, Plane
	{
		/// <summary>
		/// Hidden member that fills the caller's array, declared with a constant size of 15
		/// doubles. Because of [Out], data is copied back to managed code only.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(1610743840)]
		public virtual extern void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
		public virtual extern void Rotate([In, MarshalAs(UnmanagedType.Interface)] Line RotateLine, [In] double Angle);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(31)]
		public virtual extern void RotateUVW([In] double UAngle, [In] double VAngle, [In] double WAngle);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(32)]
		public virtual extern void Translate([In] double X, [In] double Y, [In] double Z);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(33)]
		public virtual extern void Parallel([In] double X, [In] double Y, [In] double Z);

		/// <summary>
		/// MirrorPlane crosses as a COM interface pointer, so any Plane implementation can be
		/// given.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(34)]
		public virtual extern void Mirror([In, MarshalAs(UnmanagedType.Interface)] Plane MirrorPlane);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(35)]
		public virtual extern void Activate();
	}
}
