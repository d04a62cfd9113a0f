/*
 * Declares a dual COM interface for building property objects. CreateProperties takes a document,
 * a Compat2003 flag and a parent, and returns an IDispatch. The other two calls turn raw attribute
 * pointers into a CustomProperties collection or a single CustomProperty.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	[Guid("E6E97655-D22F-4E54-A30E-74BDF09AF1C3")]
	public interface IUtility
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743808)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object CreateProperties([In][MarshalAs(UnmanagedType.IDispatch)] object Document, [In] bool Compat2003, [In][MarshalAs(UnmanagedType.IDispatch)] object Parent);

		/// <summary>
		/// pAttrList and pAttr are raw IntPtr values passed with no marshaling, so the interop
		/// layer neither checks nor copies what they point at.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743809)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CustomProperties IPropsFromAttrList([In][MarshalAs(UnmanagedType.IDispatch)] object lpDocument, [In][MarshalAs(UnmanagedType.IDispatch)] object lpParent, [In] IntPtr pAttrList);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743810)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CustomProperty IPropFromAttr([In][MarshalAs(UnmanagedType.IDispatch)] object lpParent, [In] IntPtr pAttr);
	}
}
