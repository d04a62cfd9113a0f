/*
 * Declares a dual COM interface for a property's control. CreateControl receives a container and
 * returns a control as IDispatch, Update takes a control as IDispatch, and Copy returns a
 * CustomProperty interface pointer.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	[Guid("BA31A6EB-8F90-4AED-BD89-978F8C7DCBFE")]
	public interface ICustomPropertyUI
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(1)]
		object CreateControl([In][MarshalAs(UnmanagedType.IDispatch)] object Container);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CustomProperty Copy();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Update([In][MarshalAs(UnmanagedType.IDispatch)] object Control);
	}
}
