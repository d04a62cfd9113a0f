/*
 * Wraps the plane collection. Add takes a name and returns a Plane, Remove takes a name or index,
 * and the enumerator lets foreach walk the entries through the native object.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
	[ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("F66C1819-5835-4D1E-800E-650135651B44"), ClassInterface(ClassInterfaceType.None)]
	public partial class PlanesClass : IPlanes, Planes, IEnumerable
	{
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Plane Add([In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// The argument is marshalled as a VARIANT, so either a string name or a numeric index can
		/// be passed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
		public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object NameOrIndex);

		/// <summary>
		/// This enumerator is restricted in the type library, yet it remains the path foreach uses
		/// after the custom marshaler adapts it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();
	}
}
