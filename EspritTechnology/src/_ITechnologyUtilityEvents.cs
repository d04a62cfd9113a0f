/*
 * Declares the IDispatch event interface for technology utility callbacks. Through it, the raising
 * COM code asks a handler to fill lists, report settings, or react to steps such as editing,
 * rebuild and shutdown. Most members receive a dispatching object as their first argument. Results
 * come back through ref arguments, which the interop layer marshals back after the handler
 * returns. Members are bound by DispId, which runs from 1 to 24 and then jumps to 26, so the
 * numbers, not the declaration order, must match what callers use.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EspritConstants;

namespace EspritTechnology
{
	[Guid("57503968-B971-4C05-B44E-F9634EAB0E78")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(4096)]
	[ComImport]
	public interface _ITechnologyUtilityEvents
	{
		/// <summary>
		/// Tools carries no explicit MarshalAs, so its element type follows the default marshaling
		/// of a ref Array. Materials and TypeOfCuts are different, because their element type is
		/// fixed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		void OnGetTools([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In] int ClCode, [In][Out] ref Array Tools);

		/// <summary>
		/// Materials is declared as a SAFEARRAY of VT_RECORD elements of the ENUMPAIR struct, so an
		/// array handed back should hold ENUMPAIR values.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void OnGetMaterials([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ENUMPAIR))] ref Array Materials);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void OnGetTurrets([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out] ref Array Turrets);

		/// <summary>
		/// Besides the dispatching object, the BSTR Turret is the only input; Stations is the
		/// in/out result.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void OnGetStations([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][MarshalAs(UnmanagedType.BStr)] string Turret, [In][Out] ref Array Stations);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		void OnGetSpindles([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out] ref Array Spindles);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		void OnGetNumberOfHead([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out] ref int NumberOfHead);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		void OnPageMenu([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch);

		/// <summary>
		/// Unlike most getters, this one takes no dispatching object, and Unit is a ref enum marked
		/// only In.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(8)]
		void OnGetUnit([In] [ComAliasName("EspritTechnology.espUnitType")] ref espUnitType Unit);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(9)]
		void OnItemMenu([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In] int ClCode);

		/// <summary>
		/// TypeOfCuts has the same ENUMPAIR record SAFEARRAY declaration as Materials.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(10)]
		void OnGetTypeOfCuts([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ENUMPAIR))] ref Array TypeOfCuts);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(11)]
		void OnGetDefaults([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

		/// <summary>
		/// Override and ResultCode are both in/out, so a handler can send values back through
		/// either.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(12)]
		void OnEdit([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology, [In] [ComAliasName("EspritTechnology.espTechEditType")] espTechEditType TechEditType, [In][Out] ref bool Override, [In][Out] ref int ResultCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(13)]
		void OnShutdown([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology, [In] int ResultCode);

		/// <summary>
		/// RetrieveData is passed by value. The three display flags are in/out whatever it holds.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(14)]
		void OnConfig([In] bool RetrieveData, [In][Out] ref bool pShowIcon, [In][Out] ref bool pShowCustom, [In][Out] ref bool pShowExprBuilderBtn);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(15)]
		void OnExpressionBuilder([In] int ClCode, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string Expr);

		/// <summary>
		/// Directory is an in/out BSTR, chosen per espFileType value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(16)]
		void OnFileDirectory([In] bool RetrieveData, [In] espFileType FileType, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string Directory);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(17)]
		void OnExpressionDebug([In] int ClCode, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string Expr);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(18)]
		void AfterOpenTechnologyFile([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(19)]
		void OnGetSteadyRests([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out] ref Array SteadyRests);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(20)]
		void OnGetDefaultCaptions([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

		/// <summary>
		/// MachiningMode is a ref enum marked only In, like Unit in OnGetUnit.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(21)]
		void OnGetMachineMode([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology, [In] [ComAliasName("EspritTechnology.espMachiningMode")] ref espMachiningMode MachiningMode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(22)]
		void OnBeforeRebuild([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(23)]
		void OnFeedSpeed([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

		/// <summary>
		/// strValue is an in/out BSTR that a handler may rewrite for the given FeatureKey.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(24)]
		void OnFormatValue([In] int FeatureKey, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string strValue);

		/// <summary>
		/// DispId 26 follows 24; no member of this interface uses 25.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(26)]
		void OnInitializeComplete([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);
	}
}
