/*
 * Declares a hidden COM interface based on IUnknown with two calls that take no arguments. They
 * have no DispIds, so they are reached only through vtable slots in declared order.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[Guid("763FEC25-CC83-4259-87DA-A270F00AFE52")]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public interface ICustomPropertyDataSource
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		void BindDataSource();

		[MethodImpl(MethodImplOptions.InternalCall)]
		void UnbindDataSource();
	}
}
