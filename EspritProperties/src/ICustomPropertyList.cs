/*
 * Declares the dual COM collection interface for CustomPropertyListItem objects, implemented by an
 * external object. Items are added as whole objects but removed by integer index. Contains and
 * IndexOf search by a VARIANT value, and IndexOf returns an int of the same type that Remove
 * takes.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	/// <summary>Defines members for adding and removing CustomPropertyListItem objects.</summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	[Guid("848358C5-5BE0-4807-9CFB-CCFFBDF92FE2")]
	public interface ICustomPropertyList : IEnumerable
	{
		/// <summary>
		/// DispId -4 is the new-enum ID, and the marshaler turns the COM enumerator into an
		/// IEnumerator so that foreach works.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void Add([In][MarshalAs(UnmanagedType.Interface)] CustomPropertyListItem ListItem);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Remove([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void RemoveAll();

		/// <summary>
		/// Value is a VARIANT, so any comparison happens on the COM side for whatever type the
		/// caller passes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		bool Contains([In][MarshalAs(UnmanagedType.Struct)] object Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		int IndexOf([In][MarshalAs(UnmanagedType.Struct)] object Value);
	}
}
