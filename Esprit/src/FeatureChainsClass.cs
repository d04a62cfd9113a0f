/*
 * Exposes a COM collection of feature chains to .NET. Every member is an extern InternalCall, so
 * the runtime forwards each call to the COM object and marshals arguments as the attributes state.
 * Chains are created from a start point by Add or AutoAdd, dropped with Remove, and walked with
 * foreach through GetEnumerator.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace Esprit
{
	[ComImport, TypeLibType((short)2), Guid("E4D533DA-B980-497F-838E-4BA9CD7F5FE1")]
	[ClassInterface((short)0)]
	public partial class FeatureChainsClass : IFeatureChains, FeatureChains, System.Collections.IEnumerable
	{
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern FeatureChain Add([In][MarshalAs(UnmanagedType.Interface)] Point StartingPoint);
		/// <summary>
		/// Index is passed as a VARIANT, so the COM side decides how its value is read.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
		public virtual extern void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);
		/// <summary>
		/// DispId -4 is the COM new-enum slot. The custom marshaler wraps the returned IEnumVARIANT
		/// as an IEnumerator.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc((short)1)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern System.Collections.IEnumerator GetEnumerator();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern FeatureChain AutoAdd([In][MarshalAs(UnmanagedType.Interface)] Point StartPoint, [In][MarshalAs(UnmanagedType.Interface)] IGraphicObject pIGraphicObject, [In][MarshalAs(UnmanagedType.Interface)] Point EndPoint);
	}
}
