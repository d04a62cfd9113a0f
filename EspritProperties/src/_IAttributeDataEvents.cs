/*
 * Declares a dispatch-only COM event interface with one event carrying a CustomProperty. Because
 * it is IDispatch-only, the event source calls it by DispId 1, not by vtable slot.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[Guid("C0FAE251-767D-45B2-98B7-BF3D4EDE640C")]
	public interface _IAttributeDataEvents
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnValueChanged([In][MarshalAs(UnmanagedType.Interface)] CustomProperty pProperty);
	}
}
