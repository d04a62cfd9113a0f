/*
 * Declares the IDispatch event interface for parameter notifications: OnModify takes no arguments,
 * OnUpdate takes an int Flag, and each is bound by its DispId.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EspritTechnology
{
	[Guid("F0A118CB-1BAE-4F72-9C98-D42915C1F1A2")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(4096)]
	[ComImport]
	public interface _IParameterEvents
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		void OnModify();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void OnUpdate(int Flag);
	}
}
