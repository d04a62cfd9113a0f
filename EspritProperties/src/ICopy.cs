/*
 * Declares a hidden COM interface based on IUnknown with one call that hands a destination object
 * to the implementing object. pDest is marshaled as a bare IUnknown pointer, so any COM object can
 * be passed.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	/// <summary>ICopy interface</summary>
	[ComImport]
	[Guid("11151CC3-0386-44FD-B7FF-75ED9424213C")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
	public interface ICopy
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610678272)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		void CopyTo([MarshalAs(UnmanagedType.IUnknown)] object pDest);
	}
}
