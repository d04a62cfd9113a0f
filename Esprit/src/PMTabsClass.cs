/*
 * Wraps a native tab collection behind COM interfaces. Managed code can enumerate tabs, add a tab
 * tied to a window handle with a caption and icon, remove a tab by handle, or activate one by
 * index. Every member is an extern call forwarded to the native object.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
	[ComImport, Guid("4348F05A-67A5-495B-8496-8BF1CD97D97F"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
	public partial class PMTabsClass : IPMTabs, PMTabs, IEnumerable
	{
		/// <summary>
		/// Dispatch id -4 is the standard COM enumerator slot. The custom marshaler turns the
		/// native variant enumerator into an IEnumerator, so foreach works.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
		public virtual extern void Remove([In] int HWND);

		/// <summary>
		/// Order is an optional VARIANT and may be left out.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern PMTab Add([In] int HWND, [In, MarshalAs(UnmanagedType.BStr)] string Caption, [In] int Icon, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Order);

		/// <summary>
		/// This member is hidden from the type library but still callable, and takes an index
		/// rather than a window handle.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(7), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public virtual extern void ActivateTab([In] int Index);
	}
}
