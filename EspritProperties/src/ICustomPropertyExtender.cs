/*
 * Declares a dual COM interface with one read-write BSTR property, ToolTipText. Its getter and
 * setter share DispId 1001 because IDispatch tells them apart by the property-get or property-put
 * flag.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	[Guid("558739A0-7BB9-11D6-91F7-00C0F06D5651")]
	public interface ICustomPropertyExtender
	{
		[DispId(1001)]
		string ToolTipText
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1001)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1001)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}
	}
}
