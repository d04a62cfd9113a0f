/*
 * Describes one solid intersection as a point, a normal vector and an integer code, using 4-byte
 * packing for native interop.
 */
using System;
using System.Runtime.InteropServices;

namespace Esprit
{
	[StructLayout(LayoutKind.Sequential, Pack = 4), Guid("A673F511-477D-41ED-8051-84B68D5CA115")]
	public struct SOLID_INTERSECTION_ITEM
	{
		// Fields
		[MarshalAs(UnmanagedType.Interface)]
		public EspritGeometryBase.IComPoint Point;

		/// <summary>
		/// Both Point and Normal cross as COM interface pointers, not as copied coordinates.
		/// </summary>
		[MarshalAs(UnmanagedType.Interface)]
		public EspritGeometryBase.IComVector Normal;

		public int AuxCode;
	}
}
