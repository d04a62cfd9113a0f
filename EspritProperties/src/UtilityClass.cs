/*
 * Declares the creatable COM class behind IUtility. Because it is ComImport, new UtilityClass()
 * creates the COM object registered under its class GUID, and its extern methods forward to that
 * object. ClassInterfaceType.None means no class interface is generated, so callers reach the
 * methods through the interfaces it lists.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("E54691DC-6E9F-4029-B03E-40718C23FC95")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class UtilityClass : IUtility, Utility
	{
		/// <summary>
		/// Each extern member repeats the DispId and marshaling of its IUtility counterpart, so
		/// calls through the class or the interface reach the same COM method.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743808)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object CreateProperties([In][MarshalAs(UnmanagedType.IDispatch)] object Document, [In] bool Compat2003, [In][MarshalAs(UnmanagedType.IDispatch)] object Parent);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743809)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern CustomProperties IPropsFromAttrList([In][MarshalAs(UnmanagedType.IDispatch)] object lpDocument, [In][MarshalAs(UnmanagedType.IDispatch)] object lpParent, [In] IntPtr pAttrList);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743810)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern CustomProperty IPropFromAttr([In][MarshalAs(UnmanagedType.IDispatch)] object lpParent, [In] IntPtr pAttr);
	}
}
