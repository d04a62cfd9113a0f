/*
 * Declares a hidden COM interface based on IUnknown with two setters that pass a name and a
 * caption as BSTRs. Calls go through the vtable, so SetName must stay declared before SetCaption
 * to match the COM layout.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[Guid("68177BE5-99D1-4073-AF98-2B47185BD2AC")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
	public interface ICustomPropertiesInternal
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(1610678272)]
		void SetName([In][MarshalAs(UnmanagedType.BStr)] string Name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610678273)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		void SetCaption([In][MarshalAs(UnmanagedType.BStr)] string Caption);
	}
}
