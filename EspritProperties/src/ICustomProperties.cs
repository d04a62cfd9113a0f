/*
 * Declares the dual COM collection interface for CustomProperty objects, implemented by an
 * external object. A property can be added by name, caption and type, as an existing
 * CustomProperty, with a CustomPropertyList, or by a reserved espReservedCustomPropertyType value.
 * Values can be read by name with a fallback default or by reserved value. Because the interface
 * is dual, its vtable order must match the COM side. GetEnumerator lets foreach walk the
 * collection from managed code.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	/// <summary>Defines members for enumerating, adding, and removing CustomProperty objects.</summary>
	[ComImport]
	[Guid("5FD4857E-C900-4C7A-9228-E13EBD7B7578")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public partial interface ICustomProperties : IEnumerable
	{
		/// <summary>
		/// DispId -4 is the standard COM new-enum ID. The custom marshaler wraps the returned
		/// IEnumVARIANT in a managed IEnumerator, and new hides IEnumerable.GetEnumerator so that
		/// foreach binds to this member.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

		/// <summary>
		/// The strings travel as BSTRs and Value travels as a VARIANT. Value is optional, so a
		/// caller may omit it, and a missing-argument VARIANT is then passed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CustomProperty Add([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][MarshalAs(UnmanagedType.BStr)] string Caption, [In] EspritConstants.espPropertyType Type, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Value);

		/// <summary>
		/// NameOrIndex is marshaled as a VARIANT, so a string or a number can be passed through the
		/// same parameter.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object NameOrIndex);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		void AddProperty([In][MarshalAs(UnmanagedType.Interface)] CustomProperty Property);

		/// <summary>
		/// Builds from a name, a caption and a CustomPropertyList, and returns the resulting
		/// CustomProperty. Value is again an optional VARIANT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CustomProperty AddPropertyList([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][MarshalAs(UnmanagedType.BStr)] string Caption, [In][MarshalAs(UnmanagedType.Interface)] CustomPropertyList List, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Value);

		/// <summary>
		/// vDefault goes in as a VARIANT and the result comes back as one. The result is unboxed
		/// into a managed object whose runtime type follows the VARIANT type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743817)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object ValueByNameDefault([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][MarshalAs(UnmanagedType.Struct)] object vDefault);

		/// <summary>
		/// The By-Enumeration members key on espReservedCustomPropertyType, which marshals as its
		/// underlying int, so the COM side sees the numeric value. For example,
		/// espFeatureDepthProperty arrives as 3.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743819)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CustomProperty AddByEnumeration([In] espReservedCustomPropertyType eType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743820)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CustomProperty AssignByEnumeration([In] espReservedCustomPropertyType eType, [In][MarshalAs(UnmanagedType.Struct)] object Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743821)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CustomProperty ItemByEnumeration([In] espReservedCustomPropertyType eType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743822)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object ValueByEnumeration([In] espReservedCustomPropertyType eType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743823)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object ValueByEnumerationDefault([In] espReservedCustomPropertyType eType, [In][MarshalAs(UnmanagedType.Struct)] object vDefault);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743824)]
		void RemoveByEnumeration([In] espReservedCustomPropertyType eType);

		/// <summary>
		/// NameByEnumeration goes from a reserved value to a BSTR, and EnumerationByName goes from
		/// a BSTR back to a reserved value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743825)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string NameByEnumeration([In] espReservedCustomPropertyType eType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743826)]
		espReservedCustomPropertyType EnumerationByName([In][MarshalAs(UnmanagedType.BStr)] string Name);
	}
}
