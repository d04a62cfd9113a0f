/*
 * Implements the utility event interface so that COM calls reach managed delegates, with one
 * delegate field per event. Each method checks its field. When the field is set, the method
 * forwards every argument, ref ones included, so values the delegate writes flow back to the COM
 * caller. When the field is null, the call does nothing and ref arguments return as received.
 * ClassInterfaceType.None means COM sees only the implemented interface, and the internal
 * constructor starts with every delegate null, so no event is handled until a field is assigned.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EspritConstants;

namespace EspritTechnology
{
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed partial class _ITechnologyUtilityEvents_SinkHelper : _ITechnologyUtilityEvents
	{
		/// <summary>
		/// Tools goes to the delegate by reference, so if the delegate assigns a new array, the COM
		/// caller receives that array; with no delegate, Tools stays as passed in.
		/// </summary>
		public void OnGetTools(object pIDispatch, int ClCode, ref Array Tools)
		{
			// This null check makes every event optional: an event without a delegate is ignored,
			// and no error reaches the caller.
			if (this.m_OnGetToolsDelegate != null)
			{
				this.m_OnGetToolsDelegate(pIDispatch, ClCode, ref Tools);
				return;
			}
		}

		public void OnGetMaterials(object pIDispatch, ref Array Materials)
		{
			if (this.m_OnGetMaterialsDelegate != null)
			{
				this.m_OnGetMaterialsDelegate(pIDispatch, ref Materials);
				return;
			}
		}

		public void OnGetTurrets(object pIDispatch, ref Array Turrets)
		{
			if (this.m_OnGetTurretsDelegate != null)
			{
				this.m_OnGetTurretsDelegate(pIDispatch, ref Turrets);
				return;
			}
		}

		public void OnGetStations(object pIDispatch, string Turret, ref Array Stations)
		{
			if (this.m_OnGetStationsDelegate != null)
			{
				this.m_OnGetStationsDelegate(pIDispatch, Turret, ref Stations);
				return;
			}
		}

		public void OnGetSpindles(object pIDispatch, ref Array Spindles)
		{
			if (this.m_OnGetSpindlesDelegate != null)
			{
				this.m_OnGetSpindlesDelegate(pIDispatch, ref Spindles);
				return;
			}
		}

		/// <summary>
		/// Example: if the caller passes NumberOfHead = 0 and no delegate is set, it gets 0 back; a
		/// delegate that writes 2 sends 2 back.
		/// </summary>
		public void OnGetNumberOfHead(object pIDispatch, ref int NumberOfHead)
		{
			if (this.m_OnGetNumberOfHeadDelegate != null)
			{
				this.m_OnGetNumberOfHeadDelegate(pIDispatch, ref NumberOfHead);
				return;
			}
		}

		public void OnPageMenu(object pIDispatch)
		{
			if (this.m_OnPageMenuDelegate != null)
			{
				this.m_OnPageMenuDelegate(pIDispatch);
				return;
			}
		}

		/// <summary>
		/// Unit is forwarded by reference, so an enum value the delegate assigns replaces the
		/// caller's.
		/// </summary>
		public void OnGetUnit(ref espUnitType Unit)
		{
			if (this.m_OnGetUnitDelegate != null)
			{
				this.m_OnGetUnitDelegate(ref Unit);
				return;
			}
		}

		public void OnItemMenu(object pIDispatch, int ClCode)
		{
			if (this.m_OnItemMenuDelegate != null)
			{
				this.m_OnItemMenuDelegate(pIDispatch, ClCode);
				return;
			}
		}

		public void OnGetTypeOfCuts(object pIDispatch, ref Array TypeOfCuts)
		{
			if (this.m_OnGetTypeOfCutsDelegate != null)
			{
				this.m_OnGetTypeOfCutsDelegate(pIDispatch, ref TypeOfCuts);
				return;
			}
		}

		public void OnGetDefaults(object Technology)
		{
			if (this.m_OnGetDefaultsDelegate != null)
			{
				this.m_OnGetDefaultsDelegate(Technology);
				return;
			}
		}

		/// <summary>
		/// Override and ResultCode both reach the delegate by reference; with no delegate, each
		/// keeps the value the caller supplied.
		/// </summary>
		public void OnEdit(object Technology, espTechEditType TechEditType, ref bool Override, ref int ResultCode)
		{
			if (this.m_OnEditDelegate != null)
			{
				this.m_OnEditDelegate(Technology, TechEditType, ref Override, ref ResultCode);
				return;
			}
		}

		public void OnShutdown(object Technology, int ResultCode)
		{
			if (this.m_OnShutdownDelegate != null)
			{
				this.m_OnShutdownDelegate(Technology, ResultCode);
				return;
			}
		}

		/// <summary>
		/// All three display flags are forwarded by reference, so each returns exactly as the
		/// delegate leaves it.
		/// </summary>
		public void OnConfig(bool RetrieveData, ref bool pShowIcon, ref bool pShowCustom, ref bool pShowExprBuilderBtn)
		{
			if (this.m_OnConfigDelegate != null)
			{
				this.m_OnConfigDelegate(RetrieveData, ref pShowIcon, ref pShowCustom, ref pShowExprBuilderBtn);
				return;
			}
		}

		/// <summary>
		/// If the delegate assigns a new string to Expr, it replaces the caller's expression;
		/// without a delegate, the expression comes back unchanged.
		/// </summary>
		public void OnExpressionBuilder(int ClCode, ref string Expr)
		{
			if (this.m_OnExpressionBuilderDelegate != null)
			{
				this.m_OnExpressionBuilderDelegate(ClCode, ref Expr);
				return;
			}
		}

		/// <summary>
		/// Directory is forwarded by reference, while RetrieveData and FileType pass through by
		/// value.
		/// </summary>
		public void OnFileDirectory(bool RetrieveData, espFileType FileType, ref string Directory)
		{
			if (this.m_OnFileDirectoryDelegate != null)
			{
				this.m_OnFileDirectoryDelegate(RetrieveData, FileType, ref Directory);
				return;
			}
		}

		public void OnExpressionDebug(int ClCode, ref string Expr)
		{
			if (this.m_OnExpressionDebugDelegate != null)
			{
				this.m_OnExpressionDebugDelegate(ClCode, ref Expr);
				return;
			}
		}

		public void AfterOpenTechnologyFile(object Technology)
		{
			if (this.m_AfterOpenTechnologyFileDelegate != null)
			{
				this.m_AfterOpenTechnologyFileDelegate(Technology);
				return;
			}
		}

		public void OnGetSteadyRests(object pIDispatch, ref Array SteadyRests)
		{
			if (this.m_OnGetSteadyRestsDelegate != null)
			{
				this.m_OnGetSteadyRestsDelegate(pIDispatch, ref SteadyRests);
				return;
			}
		}

		public void OnGetDefaultCaptions(object Technology)
		{
			if (this.m_OnGetDefaultCaptionsDelegate != null)
			{
				this.m_OnGetDefaultCaptionsDelegate(Technology);
				return;
			}
		}

		/// <summary>
		/// MachiningMode is forwarded by reference, so the delegate can set the mode the caller
		/// reads after the call.
		/// </summary>
		public void OnGetMachineMode(object Technology, ref espMachiningMode MachiningMode)
		{
			if (this.m_OnGetMachineModeDelegate != null)
			{
				this.m_OnGetMachineModeDelegate(Technology, ref MachiningMode);
				return;
			}
		}

		public void OnBeforeRebuild(object Technology)
		{
			if (this.m_OnBeforeRebuildDelegate != null)
			{
				this.m_OnBeforeRebuildDelegate(Technology);
				return;
			}
		}

		public void OnFeedSpeed(object Technology)
		{
			if (this.m_OnFeedSpeedDelegate != null)
			{
				this.m_OnFeedSpeedDelegate(Technology);
				return;
			}
		}

		/// <summary>
		/// strValue comes back as the delegate leaves it, or untouched when no delegate is set.
		/// </summary>
		public void OnFormatValue(int FeatureKey, ref string strValue)
		{
			if (this.m_OnFormatValueDelegate != null)
			{
				this.m_OnFormatValueDelegate(FeatureKey, ref strValue);
				return;
			}
		}

		public void OnInitializeComplete(object Technology)
		{
			if (this.m_OnInitializeCompleteDelegate != null)
			{
				this.m_OnInitializeCompleteDelegate(Technology);
				return;
			}
		}

		/// <summary>
		/// Sets m_dwCookie to 0 and clears every delegate field, so a new helper forwards nothing
		/// until its fields are assigned. Being internal, it can only be created from inside this
		/// assembly.
		/// </summary>
		internal _ITechnologyUtilityEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_OnGetToolsDelegate = null;
			this.m_OnGetMaterialsDelegate = null;
			this.m_OnGetTurretsDelegate = null;
			this.m_OnGetStationsDelegate = null;
			this.m_OnGetSpindlesDelegate = null;
			this.m_OnGetNumberOfHeadDelegate = null;
			this.m_OnPageMenuDelegate = null;
			this.m_OnGetUnitDelegate = null;
			this.m_OnItemMenuDelegate = null;
			this.m_OnGetTypeOfCutsDelegate = null;
			this.m_OnGetDefaultsDelegate = null;
			this.m_OnEditDelegate = null;
			this.m_OnShutdownDelegate = null;
			this.m_OnConfigDelegate = null;
			this.m_OnExpressionBuilderDelegate = null;
			this.m_OnFileDirectoryDelegate = null;
			this.m_OnExpressionDebugDelegate = null;
			this.m_AfterOpenTechnologyFileDelegate = null;
			this.m_OnGetSteadyRestsDelegate = null;
			this.m_OnGetDefaultCaptionsDelegate = null;
			this.m_OnGetMachineModeDelegate = null;
			this.m_OnBeforeRebuildDelegate = null;
			this.m_OnFeedSpeedDelegate = null;
			this.m_OnFormatValueDelegate = null;
			this.m_OnInitializeCompleteDelegate = null;
		}
	}
}
