/*
 * Wraps the native collection of ruled features. Remove takes an index VARIANT, and the enumerator
 * lets foreach walk the features.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
	[ComImport, ClassInterface(ClassInterfaceType.None), Guid("3C46AA29-54CD-48EE-8DE1-B809C5021409"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class RuledFeaturesClass : IRuledFeatures, RuledFeatures, IEnumerable
	{
		/// <summary>
		/// Index is marshalled as a VARIANT, so its runtime type is whatever the caller passes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
		public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);

		/// <summary>
		/// Restricted in the type library but still the path foreach uses once the custom marshaler
		/// adapts it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();
	}
}
