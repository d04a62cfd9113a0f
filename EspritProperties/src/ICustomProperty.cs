/*
 * Declares a dual COM interface with a Copy call. Copy returns a CustomProperty interface pointer
 * obtained from the implementing object, wrapped for managed use.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[Guid("B46CEFD5-5BEA-4BCC-81C9-C29838CFC0E7")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public partial interface ICustomProperty
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(10)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CustomProperty Copy();
	}
}
