/*
 * Declares the IDispatch event interface through which technology objects raise events to
 * handlers. An IDispatch caller picks each member by its DispId, not by its place in the
 * declaration. Most events carry an int ClCode. Several take ref parameters marked In and Out, so
 * values a handler writes are marshaled back to the raising side.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EspritConstants;

namespace EspritTechnology
{
	[Guid("0E9B12E6-11D4-4FCE-93E0-D1A184487FED")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(4096)]
	[ComImport]
	public interface _ITechnologyEvents
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		void OnModify([In] int ClCode, [In] bool byUser, [In] espTechEditType TechEditType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void OnKBMPageCommand([In] kbmPageMenuCommand cmd);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void OnKBMItemCommand([In] kbmItemMenuCommand cmd, [In] int ClCode);

		/// <summary>
		/// CurrentValue is marshaled as a VARIANT and both expressions as BSTRs. bHandled and
		/// bCancel are in/out, so a handler's choice travels back to the caller.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void OnExpression([In] int ClCode, [In] espTechEditType EditMode, [In] bool bFromPropertiesDlg, [In][MarshalAs(UnmanagedType.Struct)] [ComAliasName("EspritTechnology.RSVARIANT")] object CurrentValue, [In][MarshalAs(UnmanagedType.BStr)] string CurrentExpr, [In][MarshalAs(UnmanagedType.BStr)] string NewExpr, [In][Out] ref bool bHandled, [In][Out] ref bool bCancel);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		void OnBeforeCtrlSetData([In] int ClCode, [In][Out] ref bool bCanLoad);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		void OnDigitize([In] int ClCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		void OnShutdown([In] int ResultCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(8)]
		void OnLoadTool([In] int ClCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(9)]
		void OnFeedSpeed([In] int ClCode, [In] bool byUser, [In] espTechEditType TechEditType);

		/// <summary>
		/// All three arguments are in/out, so a handler can report validity, a ClCode and a BSTR
		/// message back in one call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(10)]
		void OnDataValidation([In][Out] ref bool bIsValid, [In][Out] ref int InvalidClCode, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string ErrorMsg);

		/// <summary>
		/// pToolTechnology is an in/out interface pointer, so a handler can replace the ITechnology
		/// the caller receives.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(11)]
		void OnGetTool([In] int ClCode, [In][Out][MarshalAs(UnmanagedType.Interface)] ref ITechnology pToolTechnology);

		/// <summary>
		/// DispId 25 follows 11 here, and callers dispatch by that number, so changing it would
		/// stop this event from reaching handlers.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		void OnSetTool([In] int ClCode);
	}
}
