/*
 * Wraps the native point collection. Add builds a Point from three coordinates and returns it,
 * Remove takes an index VARIANT, and the enumerator supports foreach.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
	[ComImport, ClassInterface(ClassInterfaceType.None), Guid("156A73A8-B8F4-4A84-8618-E3AD3C04652F"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class PointsClass : IPoints, Points, IEnumerable
	{
		/// <summary>
		/// Only X carries [In], but Y and Z are plain by-value doubles, so all three reach the
		/// native side the same way.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Point Add([In] double X, double Y, double Z);

		/// <summary>
		/// Index is marshalled as a VARIANT, so its runtime type is decided by what the caller
		/// passes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
		public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();
	}
}
