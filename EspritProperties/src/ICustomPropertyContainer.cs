/*
 * Declares a dual COM interface with two control calls: one takes a ProgId string and the other an
 * existing IDispatch control. Both return the resulting control as an IDispatch object, so callers
 * use it through late binding.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	[Guid("7E67FB5A-EB7B-4E0E-8718-87B5F885F1A9")]
	public interface ICustomPropertyContainer
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object CreateControl([In][MarshalAs(UnmanagedType.BStr)] string ProgId);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object AttachControl([In][MarshalAs(UnmanagedType.IDispatch)] object pControl);
	}
}
