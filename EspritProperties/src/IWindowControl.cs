/*
 * Declares a dual COM interface with one read-only property, WindowHandle. It has no setter, and
 * the handle arrives as a 32-bit int rather than an IntPtr.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[Guid("45E5055C-DA85-4AF3-9B1F-1931F78FCCAD")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public interface IWindowControl
	{
		[DispId(1)]
		int WindowHandle
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			get;
		}
	}
}
