/*
 * Declares the delegate types for the host's event callbacks, along with the state and teardown of
 * the classes that connect those delegates to the host. The COM marshaling attributes give each
 * parameter its VARIANT, BSTR, IDispatch or SAFEARRAY form. A sink helper holds one Advise cookie
 * and one delegate field per event. An event provider holds the host object cast to
 * IConnectionPointContainer, the IConnectionPoint found in it, and the list of helpers advised on
 * that point. Each provider's finalizer runs RemoveAllEventSinks, which unadvises every listed
 * cookie under a lock on the provider, then releases the connection point and nulls both fields,
 * so a later call has nothing to do.
 */
namespace EspritTechnology
{
	using EspritConstants;
	using System;
	using System.Collections;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;

	// Declarations of this type library that the other files use and that were not written out:
	// the event delegates (one per method of the three source interfaces, same parameters), and
	// the field halves and teardown of the partial sink helpers and event providers.

	[ComVisible(false)]
	public delegate void _IParameterEvents_OnModifyEventHandler();

	[ComVisible(false)]
	public delegate void _IParameterEvents_OnUpdateEventHandler(int Flag);

	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnModifyEventHandler([In] int ClCode, [In] bool byUser, [In] espTechEditType TechEditType);

	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnKBMPageCommandEventHandler([In] kbmPageMenuCommand cmd);

	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnKBMItemCommandEventHandler([In] kbmItemMenuCommand cmd, [In] int ClCode);

	/// <summary>
	/// CurrentValue crosses as a VARIANT (UnmanagedType.Struct) and both expressions cross as
	/// BSTRs. bHandled and bCancel are in/out, so whatever a handler leaves in them is passed back
	/// to the caller.
	/// </summary>
	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnExpressionEventHandler([In] int ClCode, [In] espTechEditType EditMode, [In] bool bFromPropertiesDlg, [In][MarshalAs(UnmanagedType.Struct)] [ComAliasName("EspritTechnology.RSVARIANT")] object CurrentValue, [In][MarshalAs(UnmanagedType.BStr)] string CurrentExpr, [In][MarshalAs(UnmanagedType.BStr)] string NewExpr, [In][Out] ref bool bHandled, [In][Out] ref bool bCancel);

	/// <summary>
	/// bCanLoad is in/out, so a handler reports its answer by assigning it rather than by a return
	/// value.
	/// </summary>
	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnBeforeCtrlSetDataEventHandler([In] int ClCode, [In][Out] ref bool bCanLoad);

	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnDigitizeEventHandler([In] int ClCode);

	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnShutdownEventHandler([In] int ResultCode);

	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnLoadToolEventHandler([In] int ClCode);

	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnFeedSpeedEventHandler([In] int ClCode, [In] bool byUser, [In] espTechEditType TechEditType);

	/// <summary>
	/// All three parameters are in/out: a handler can set the validity flag, the code it refers to
	/// and a BSTR message in one call.
	/// </summary>
	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnDataValidationEventHandler([In][Out] ref bool bIsValid, [In][Out] ref int InvalidClCode, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string ErrorMsg);

	/// <summary>
	/// The interface pointer is passed by reference, so a handler may hand back a different
	/// ITechnology object than the one it received.
	/// </summary>
	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnGetToolEventHandler([In] int ClCode, [In][Out][MarshalAs(UnmanagedType.Interface)] ref ITechnology pToolTechnology);

	[ComVisible(false)]
	public delegate void _ITechnologyEvents_OnSetToolEventHandler([In] int ClCode);

	/// <summary>
	/// The first argument crosses as IDispatch and arrives here as a plain object. Tools is passed
	/// by reference, so a handler may replace the array.
	/// </summary>
	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetToolsEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In] int ClCode, [In][Out] ref Array Tools);

	/// <summary>
	/// Materials is marshaled in both directions as a SAFEARRAY whose elements are ENUMPAIR
	/// records.
	/// </summary>
	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetMaterialsEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ENUMPAIR))] ref Array Materials);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetTurretsEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out] ref Array Turrets);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetStationsEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][MarshalAs(UnmanagedType.BStr)] string Turret, [In][Out] ref Array Stations);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetSpindlesEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out] ref Array Spindles);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetNumberOfHeadEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out] ref int NumberOfHead);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnPageMenuEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetUnitEventHandler([In] [ComAliasName("EspritTechnology.espUnitType")] ref espUnitType Unit);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnItemMenuEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In] int ClCode);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetTypeOfCutsEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ENUMPAIR))] ref Array TypeOfCuts);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetDefaultsEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

	/// <summary>
	/// Override and ResultCode are in/out, which is how a handler returns its outcome for the edit.
	/// </summary>
	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnEditEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology, [In] [ComAliasName("EspritTechnology.espTechEditType")] espTechEditType TechEditType, [In][Out] ref bool Override, [In][Out] ref int ResultCode);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnShutdownEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology, [In] int ResultCode);

	/// <summary>
	/// RetrieveData is passed by value. The three Show flags are in/out, so a handler reads and
	/// writes them through the same references.
	/// </summary>
	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnConfigEventHandler([In] bool RetrieveData, [In][Out] ref bool pShowIcon, [In][Out] ref bool pShowCustom, [In][Out] ref bool pShowExprBuilderBtn);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnExpressionBuilderEventHandler([In] int ClCode, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string Expr);

	/// <summary>
	/// Directory is an in/out BSTR, so its value on return is whatever the handler left in it.
	/// </summary>
	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnFileDirectoryEventHandler([In] bool RetrieveData, [In] espFileType FileType, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string Directory);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnExpressionDebugEventHandler([In] int ClCode, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string Expr);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_AfterOpenTechnologyFileEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetSteadyRestsEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object pIDispatch, [In][Out] ref Array SteadyRests);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetDefaultCaptionsEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnGetMachineModeEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology, [In] [ComAliasName("EspritTechnology.espMachiningMode")] ref espMachiningMode MachiningMode);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnBeforeRebuildEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnFeedSpeedEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

	/// <summary>
	/// strValue is an in/out BSTR, so a handler can replace the text that is returned for
	/// FeatureKey.
	/// </summary>
	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnFormatValueEventHandler([In] int FeatureKey, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string strValue);

	[ComVisible(false)]
	public delegate void _ITechnologyUtilityEvents_OnInitializeCompleteEventHandler([In][MarshalAs(UnmanagedType.IDispatch)] [ComAliasName("EspritTechnology.LPDISPATCH")] object Technology);

	public sealed partial class _IParameterEvents_SinkHelper
	{
		/// <summary>
		/// Holds the cookie returned when this helper was advised; RemoveAllEventSinks passes it to
		/// Unadvise.
		/// </summary>
		public int m_dwCookie;
		public _IParameterEvents_OnModifyEventHandler m_OnModifyDelegate;
		public _IParameterEvents_OnUpdateEventHandler m_OnUpdateDelegate;
	}

	public sealed partial class _ITechnologyEvents_SinkHelper
	{
		/// <summary>
		/// Holds the cookie that RemoveAllEventSinks hands to Unadvise for this helper's
		/// connection.
		/// </summary>
		public int m_dwCookie;
		public _ITechnologyEvents_OnModifyEventHandler m_OnModifyDelegate;
		public _ITechnologyEvents_OnKBMPageCommandEventHandler m_OnKBMPageCommandDelegate;
		public _ITechnologyEvents_OnKBMItemCommandEventHandler m_OnKBMItemCommandDelegate;
		public _ITechnologyEvents_OnExpressionEventHandler m_OnExpressionDelegate;
		public _ITechnologyEvents_OnBeforeCtrlSetDataEventHandler m_OnBeforeCtrlSetDataDelegate;
		public _ITechnologyEvents_OnDigitizeEventHandler m_OnDigitizeDelegate;
		public _ITechnologyEvents_OnShutdownEventHandler m_OnShutdownDelegate;
		public _ITechnologyEvents_OnLoadToolEventHandler m_OnLoadToolDelegate;
		public _ITechnologyEvents_OnFeedSpeedEventHandler m_OnFeedSpeedDelegate;
		public _ITechnologyEvents_OnDataValidationEventHandler m_OnDataValidationDelegate;
		public _ITechnologyEvents_OnGetToolEventHandler m_OnGetToolDelegate;
		public _ITechnologyEvents_OnSetToolEventHandler m_OnSetToolDelegate;
	}

	public sealed partial class _ITechnologyUtilityEvents_SinkHelper
	{
		/// <summary>
		/// Each add accessor of the utility provider stores here the cookie that Advise returned,
		/// and each remove accessor and RemoveAllEventSinks passes it back to Unadvise.
		/// </summary>
		public int m_dwCookie;
		/// <summary>
		/// Each add accessor fills exactly one of these delegate fields and leaves the others null.
		/// That is why every remove accessor checks for null before calling Equals.
		/// </summary>
		public _ITechnologyUtilityEvents_OnGetToolsEventHandler m_OnGetToolsDelegate;
		public _ITechnologyUtilityEvents_OnGetMaterialsEventHandler m_OnGetMaterialsDelegate;
		public _ITechnologyUtilityEvents_OnGetTurretsEventHandler m_OnGetTurretsDelegate;
		public _ITechnologyUtilityEvents_OnGetStationsEventHandler m_OnGetStationsDelegate;
		public _ITechnologyUtilityEvents_OnGetSpindlesEventHandler m_OnGetSpindlesDelegate;
		public _ITechnologyUtilityEvents_OnGetNumberOfHeadEventHandler m_OnGetNumberOfHeadDelegate;
		public _ITechnologyUtilityEvents_OnPageMenuEventHandler m_OnPageMenuDelegate;
		public _ITechnologyUtilityEvents_OnGetUnitEventHandler m_OnGetUnitDelegate;
		public _ITechnologyUtilityEvents_OnItemMenuEventHandler m_OnItemMenuDelegate;
		public _ITechnologyUtilityEvents_OnGetTypeOfCutsEventHandler m_OnGetTypeOfCutsDelegate;
		public _ITechnologyUtilityEvents_OnGetDefaultsEventHandler m_OnGetDefaultsDelegate;
		public _ITechnologyUtilityEvents_OnEditEventHandler m_OnEditDelegate;
		public _ITechnologyUtilityEvents_OnShutdownEventHandler m_OnShutdownDelegate;
		public _ITechnologyUtilityEvents_OnConfigEventHandler m_OnConfigDelegate;
		public _ITechnologyUtilityEvents_OnExpressionBuilderEventHandler m_OnExpressionBuilderDelegate;
		public _ITechnologyUtilityEvents_OnFileDirectoryEventHandler m_OnFileDirectoryDelegate;
		public _ITechnologyUtilityEvents_OnExpressionDebugEventHandler m_OnExpressionDebugDelegate;
		public _ITechnologyUtilityEvents_AfterOpenTechnologyFileEventHandler m_AfterOpenTechnologyFileDelegate;
		public _ITechnologyUtilityEvents_OnGetSteadyRestsEventHandler m_OnGetSteadyRestsDelegate;
		public _ITechnologyUtilityEvents_OnGetDefaultCaptionsEventHandler m_OnGetDefaultCaptionsDelegate;
		public _ITechnologyUtilityEvents_OnGetMachineModeEventHandler m_OnGetMachineModeDelegate;
		public _ITechnologyUtilityEvents_OnBeforeRebuildEventHandler m_OnBeforeRebuildDelegate;
		public _ITechnologyUtilityEvents_OnFeedSpeedEventHandler m_OnFeedSpeedDelegate;
		public _ITechnologyUtilityEvents_OnFormatValueEventHandler m_OnFormatValueDelegate;
		public _ITechnologyUtilityEvents_OnInitializeCompleteEventHandler m_OnInitializeCompleteDelegate;
	}

	internal sealed partial class _IParameterEvents_EventProvider
	{
		/// <summary>
		/// The host object as a connection point container, kept for finding the connection point.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One entry per advised helper, each cast back to _IParameterEvents_SinkHelper when torn
		/// down.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs on the finalizer thread when the provider is collected.
		/// </summary>
		~_IParameterEvents_EventProvider()
		{
			RemoveAllEventSinks();
		}

		/// <summary>
		/// Unadvises every helper still in the list and releases the connection point.
		/// </summary>
		private void RemoveAllEventSinks()
		{
			// Locks this instance, so another caller locking the same object waits until teardown
			// ends.
			lock (this)
			{
				// An exception from Unadvise or ReleaseComObject is caught and discarded. Any
				// steps after the failing call are skipped, so the fields can keep their values.
				try
				{
					// Null until a connection point is stored and again after this method clears
					// it, so a repeated call does nothing.
					if (m_ConnectionPoint != null)
					{
						// The list is not changed inside the loop, so a count read once keeps
						// every index valid. With 3 helpers, indexes 0, 1 and 2 are unadvised in
						// that order.
						int helperCount = m_aEventSinkHelpers.Count;
						for (int i = 0; i < helperCount; i++)
						{
							_IParameterEvents_SinkHelper helper = (_IParameterEvents_SinkHelper)m_aEventSinkHelpers[i];
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						}
						// Release comes only after every cookie has been unadvised through this
						// same connection point.
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						// Clearing the list along with the connection point keeps them null
						// together.
						m_aEventSinkHelpers = null;
					}
				}
				catch (Exception)
				{
				}
			}
		}
	}

	internal sealed partial class _ITechnologyEvents_EventProvider
	{
		/// <summary>
		/// Kept as the container from which the connection point is found.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds _ITechnologyEvents_SinkHelper entries; the teardown loop casts each one to that
		/// type.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Called by the garbage collector; it has no other teardown path of its own.
		/// </summary>
		~_ITechnologyEvents_EventProvider()
		{
			RemoveAllEventSinks();
		}

		/// <summary>
		/// Unadvises every helper still in the list and releases the connection point.
		/// </summary>
		private void RemoveAllEventSinks()
		{
			// Serializes the teardown against any other code that locks this provider instance.
			lock (this)
			{
				try
				{
					// After one full teardown this field is null, so the finalizer's later call
					// finds nothing to do.
					if (m_ConnectionPoint != null)
					{
						int helperCount = m_aEventSinkHelpers.Count;
						for (int i = 0; i < helperCount; i++)
						{
							_ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];
							// Each cookie ends the one connection made for its helper. A helper
							// left out of this loop stays advised.
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
						// Nulling the field prevents any later use of the wrapper that has just
						// been released.
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
					}
				}
				catch (Exception)
				{
				}
			}
		}
	}

	internal sealed partial class _ITechnologyUtilityEvents_EventProvider
	{
		/// <summary>
		/// Set only by the constructor. Init reads it on each lazy lookup of the connection point.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Created by Init and set back to null by the last remove or by RemoveAllEventSinks. While
		/// it is non-null it holds only helpers whose Advise succeeded.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null before the first add. Add accessors check it to decide whether Init must run.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Dispose runs the same teardown and then suppresses this finalizer, so it normally runs
		/// only for providers that were never disposed.
		/// </summary>
		~_ITechnologyUtilityEvents_EventProvider()
		{
			// If Dispose has already run, the connection point is null and this call returns
			// without doing anything.
			RemoveAllEventSinks();
		}

		/// <summary>
		/// Unadvises every helper still in the list and releases the connection point.
		/// </summary>
		private void RemoveAllEventSinks()
		{
			// Uses the same monitor as the Monitor.Enter(this) calls in the add and remove
			// accessors. Teardown therefore cannot interleave with a subscription change.
			lock (this)
			{
				try
				{
					// The remove accessors null both fields together when the last helper goes.
					// Because of that, a non-null connection point here implies the list is also
					// set.
					if (m_ConnectionPoint != null)
					{
						// The count is read under the lock. No accessor can add or remove a helper
						// while the loop runs.
						int helperCount = m_aEventSinkHelpers.Count;
						for (int i = 0; i < helperCount; i++)
						{
							_ITechnologyUtilityEvents_SinkHelper helper = (_ITechnologyUtilityEvents_SinkHelper)m_aEventSinkHelpers[i];
							// Helpers are unadvised in insertion order. A handler that was added
							// twice has two entries, and both are unadvised.
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						}
						// Release happens only after the loop, because every Unadvise above still
						// needs the connection point.
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						// With both fields null, a later add goes back through Init and starts a
						// fresh list.
						m_aEventSinkHelpers = null;
					}
				}
				catch (Exception)
				{
				}
			}
		}
	}
}
