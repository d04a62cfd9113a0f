/*
 * Declares a dual COM interface over ENUMPAIR values. Add passes an ENUMPAIR by reference as an
 * in-only argument, and Remove takes its Index as a VARIANT.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	[Guid("933FAE8F-43BF-4985-B85C-88E7E5A9D808")]
	public interface IEnumerations
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void Add([In] ref EspritConstants.ENUMPAIR Enumeration);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);
	}
}
