/*
 * Declares a hidden COM interface based on IUnknown, with two calls that pass attribute data
 * through int references. Its methods are reached only through vtable slots in declared order, so
 * the member order must match the COM side.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	/// <summary>ICAttrSupport interface</summary>
	[ComImport]
	[Guid("FE60C1A3-AEE2-484E-A632-5941E7AF4D9C")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
	public interface ICAttrSupport
	{
		/// <summary>
		/// The int is passed by reference, so the callee receives its address rather than a copy of
		/// the value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(1)]
		void GetCAttrs([In] ref int pCAttrList, [In] bool bIncludeReadOnly);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		void SetCAttrs([In] ref int pCAttr);
	}
}
