/*
 * Forwards window placement of the project manager to the native object. Move repositions or
 * resizes it, Dock places it at a toolbar position, and Float detaches it at given coordinates.
 */
using EspritConstants;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
	[ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("305E1F27-742F-4D8D-8232-2A2CBEF3E758"), ClassInterface(ClassInterfaceType.None)]
	public partial class ProjectManagerClass : IProjectManager, ProjectManager
	{
		/// <summary>
		/// Each of the four arguments is an optional VARIANT, so any subset can be passed and the
		/// rest omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
		public virtual extern void Move([In, Optional, MarshalAs(UnmanagedType.Struct)] object Left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Width, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Height);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
		public virtual extern void Dock([In] EspritConstants.espToolBarPosition DockLocation);

		/// <summary>
		/// The order here is top first, then left, which is the reverse of Move's left-then-top.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
		public virtual extern void Float([In] int Top, [In] int Left);
	}
}
