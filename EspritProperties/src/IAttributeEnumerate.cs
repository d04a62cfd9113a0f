/*
 * Declares a dual COM interface whose calls go to an external object. For a given CustomProperty
 * it returns a list of ENUMPAIR records and a single default ENUMPAIR.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[Guid("8FB924FA-EFC3-4C3F-8B0F-15177451E281")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public interface IAttributeEnumerate
	{
		/// <summary>
		/// The SafeArray of VT_RECORD elements becomes a managed Array whose elements are ENUMPAIR
		/// structs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_RECORD, SafeArrayUserDefinedSubType = typeof(EspritConstants.ENUMPAIR))]
		Array GetValues([In][MarshalAs(UnmanagedType.Interface)] CustomProperty Property);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		EspritConstants.ENUMPAIR GetDefault([In][MarshalAs(UnmanagedType.Interface)] CustomProperty Property);
	}
}
