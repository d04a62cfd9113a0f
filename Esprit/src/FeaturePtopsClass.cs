/*
 * Wraps the COM collection of point-to-point features. It follows the same Add, Remove and
 * enumerator pattern as the feature chain collection, but has no AutoAdd.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace Esprit
{
	[ComImport, TypeLibType((short)2), Guid("055CF58D-66C4-4C76-8738-ACF5769FB0CF")]
	[ClassInterface((short)0)]
	public class FeaturePtopsClass : IFeaturePtops, FeaturePtops, System.Collections.IEnumerable
	{
		/// <summary>
		/// Returns a new FeaturePtop built from the start point.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern FeaturePtop Add([In][MarshalAs(UnmanagedType.Interface)] Point StartingPoint);
		/// <summary>
		/// Index is passed as a VARIANT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
		public virtual extern void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);
		/// <summary>
		/// Restricted DispId -4 enumerator, marshaled to IEnumerator so that foreach over the
		/// collection works.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern System.Collections.IEnumerator GetEnumerator();
	}
}
