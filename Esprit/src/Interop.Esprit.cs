/*
 * Bridges COM connection-point events to .NET delegates. Each sink helper class implements a COM
 * event interface and forwards each callback to its matching delegate field when that field is
 * set. Each event provider wraps an object cast to IConnectionPointContainer and looks up one
 * connection point the first time a handler is added. For every handler added, it creates a new
 * sink, advises it, and keeps the sink with its cookie in a list. Removing a handler unadvises the
 * first sink holding an equal delegate; when that was the last sink, the connection point is
 * released and both fields return to null, so the next add starts over.
 */
using System;
using System.Runtime.InteropServices;
namespace Esprit
{
	/// <summary>
	/// ClassInterfaceType.None exposes only the implemented event interface to COM, with no
	/// generated class interface, and FHidden marks the type as hidden in the type library.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class _IGUIEvents_SinkHelper : _IGUIEvents
	{
		/// <summary>
		/// A sink carries exactly one handler; the provider sets this field right after Advise, and
		/// it stays null until then.
		/// </summary>
		public _IGUIEvents_BeforeWorkCoordinateEditEventHandler m_BeforeWorkCoordinateEditDelegate;

		/// <summary>
		/// Cookie returned by IConnectionPoint.Advise for this sink, which Unadvise needs later to
		/// detach this exact sink.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// Called by the COM source. vStopEdit is passed on by reference, so whatever the handler
		/// stores there is what the caller sees after the call returns.
		/// </summary>
		public void BeforeWorkCoordinateEdit(object oSender, ref bool vStopEdit)
		{
			if (m_BeforeWorkCoordinateEditDelegate != null)
			{
				m_BeforeWorkCoordinateEditDelegate(oSender, ref vStopEdit);
			}
		}

		/// <summary>
		/// Only the provider creates sinks, and it fills in the cookie and delegate itself after
		/// construction.
		/// </summary>
		internal _IGUIEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_BeforeWorkCoordinateEditDelegate = null;
		}
	}
	internal sealed partial class _IGUIEvents_EventProvider : _IGUIEvents_Event, IDisposable
	{
		/// <summary>
		/// The source object given to the constructor; Init reads it only to find the connection
		/// point.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// One entry per added handler. It is created in Init and set back to null when the last
		/// sink is removed, so it is non-null exactly while m_ConnectionPoint is.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Null until the first add, and null again after the last remove; add uses that null check
		/// to decide whether to call Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs under the lock held by the add accessor, so two concurrent first adds cannot both
		/// create a connection point.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint ppCP = null;
			// Interface id of the outgoing event interface whose connection point is requested
			// from the container.
			Guid riid = new Guid(new byte[16]
			{
				239,
				93,
				215,
				160,
				144,
				224,
				11,
				75,
				143,
				57,
				125,
				188,
				90,
				82,
				2,
				130
			});
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)ppCP;
			// A fresh list is created together with the connection point, which keeps the two
			// fields in step.
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Each subscription gets its own sink and its own cookie, even when the same delegate is
		/// added twice.
		/// </summary>
		public event _IGUIEvents_BeforeWorkCoordinateEditEventHandler BeforeWorkCoordinateEdit
		{
		add
		{
			// Locks on the provider instance so add and remove never interleave on the shared list
			// and connection point.
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_IGUIEvents_SinkHelper sinkHelper = new _IGUIEvents_SinkHelper();
				int pdwCookie = 0;
				// If Advise throws, the sink is never added to the list, and the finally block
				// still releases the lock.
				m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_BeforeWorkCoordinateEditDelegate = value;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		// Detaches only the first sink whose delegate equals value. If a handler was added twice,
		// one remove leaves one subscription active.
		remove
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// A null list means nothing was ever added or the last sink was already removed,
				// so there is nothing to detach.
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				// The count is taken before RemoveAt, so it still includes the sink being removed.
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				do
				{
					if (index < count)
					{
						_IGUIEvents_SinkHelper sinkHelper = (_IGUIEvents_SinkHelper)m_aEventSinkHelpers[index];
						// Delegate equality compares target and method, so an equal delegate built
						// separately from the same method and target still matches.
						if (sinkHelper.m_BeforeWorkCoordinateEditDelegate != null && sinkHelper.m_BeforeWorkCoordinateEditDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							// Detaches the sink from the COM source using the cookie saved when it
							// was advised.
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// count is the size before removal, so count <= 1 means the list is
							// now empty. Example: with one sink, count is 1, so the point is
							// released; with three sinks, count is 3 and it is kept.
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Stops after the first match, so later equal sinks stay attached.
							break;
						}
						index++;
						continue;
					}
					// The loop got past the last entry without a match, so remove does nothing.
					return;
				}
				while (true);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// The cast throws if pContainer does not implement IConnectionPointContainer. No
		/// connection point is looked up until the first add.
		/// </summary>
		public _IGUIEvents_EventProvider(object pContainer)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pContainer;
		}

		/// <summary>
		/// RemoveAllEventSinks is declared elsewhere in this partial class; after it runs,
		/// SuppressFinalize tells the runtime to skip any finalizer for this instance.
		/// </summary>
		public void Dispose()
		{
			RemoveAllEventSinks();
			GC.SuppressFinalize(this);
		}
	}
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class _ISelectionSetEvents_SinkHelper : _ISelectionSetEvents
	{
		/// <summary>
		/// Like the other sink helpers, an instance has only one of these three delegates set,
		/// depending on which event it was created for.
		/// </summary>
		public _ISelectionSetEvents_OnRemoveEventHandler m_OnRemoveDelegate;

		public _ISelectionSetEvents_OnAddEventHandler m_OnAddDelegate;

		public _ISelectionSetEvents_OnAbortEventHandler m_OnAbortDelegate;

		public int m_dwCookie;

		/// <summary>
		/// The array is passed on by reference, so if the handler replaces it, the COM caller
		/// receives the new array.
		/// </summary>
		public void OnRemove(ref Array pFeatures)
		{
			if (m_OnRemoveDelegate != null)
			{
				m_OnRemoveDelegate(ref pFeatures);
			}
		}

		public void OnAdd(ref Array pFeatures, object pFeature)
		{
			if (m_OnAddDelegate != null)
			{
				m_OnAddDelegate(ref pFeatures, pFeature);
			}
		}

		public void OnAbort()
		{
			if (m_OnAbortDelegate != null)
			{
				m_OnAbortDelegate();
			}
		}

		internal _ISelectionSetEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_OnRemoveDelegate = null;
			m_OnAddDelegate = null;
			m_OnAbortDelegate = null;
		}
	}
	internal sealed partial class _ISelectionSetEvents_EventProvider : _ISelectionSetEvents_Event, IDisposable
	{
		/// <summary>
		/// These fields follow the same rules as in the work coordinate provider, but one list and
		/// one connection point are shared by all three events.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		private System.Collections.ArrayList m_aEventSinkHelpers;

		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint ppCP = null;
			Guid riid = new Guid(new byte[16]
			{
				196,
				212,
				195,
				202,
				114,
				201,
				159,
				70,
				159,
				122,
				199,
				36,
				95,
				104,
				93,
				122
			});
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)ppCP;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Advises a new sink whose only non-null delegate is the remove handler.
		/// </summary>
		public event _ISelectionSetEvents_OnRemoveEventHandler OnRemove
		{
		add
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISelectionSetEvents_SinkHelper sinkHelper = new _ISelectionSetEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_OnRemoveDelegate = value;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		// Sinks created for the add or abort events have a null m_OnRemoveDelegate, so this search
		// skips them.
		remove
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				do
				{
					if (index < count)
					{
						_ISelectionSetEvents_SinkHelper sinkHelper = (_ISelectionSetEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_OnRemoveDelegate != null && sinkHelper.m_OnRemoveDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// Because the list is shared by all three events, the connection point
							// is released only after the last handler of any event is removed.
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						index++;
						continue;
					}
					return;
				}
				while (true);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same pattern as OnRemove, but the new sink carries only the add handler.
		/// </summary>
		public event _ISelectionSetEvents_OnAddEventHandler OnAdd
		{
		add
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISelectionSetEvents_SinkHelper sinkHelper = new _ISelectionSetEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_OnAddDelegate = value;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		remove
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				do
				{
					if (index < count)
					{
						_ISelectionSetEvents_SinkHelper sinkHelper = (_ISelectionSetEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_OnAddDelegate != null && sinkHelper.m_OnAddDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						index++;
						continue;
					}
					return;
				}
				while (true);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same pattern, but the new sink carries only the abort handler, which takes no arguments.
		/// </summary>
		public event _ISelectionSetEvents_OnAbortEventHandler OnAbort
		{
		add
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISelectionSetEvents_SinkHelper sinkHelper = new _ISelectionSetEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_OnAbortDelegate = value;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		remove
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				do
				{
					if (index < count)
					{
						_ISelectionSetEvents_SinkHelper sinkHelper = (_ISelectionSetEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_OnAbortDelegate != null && sinkHelper.m_OnAbortDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						index++;
						continue;
					}
					return;
				}
				while (true);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		}

		public _ISelectionSetEvents_EventProvider(object pContainer)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pContainer;
		}

		/// <summary>
		/// Ends every subscription on this provider through the shared helper, then suppresses
		/// finalization.
		/// </summary>
		public void Dispose()
		{
			RemoveAllEventSinks();
			GC.SuppressFinalize(this);
		}
	}
	/// <summary>
	/// A sink for the document event interface. Each callback checks its own delegate for null, so
	/// callbacks with no handler attached do nothing.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _IDocumentEvents_SinkHelper : _IDocumentEvents
	{
		public _IDocumentEvents_AfterDocumentPrintEventHandler m_AfterDocumentPrintDelegate;

		public _IDocumentEvents_AfterDocumentSaveEventHandler m_AfterDocumentSaveDelegate;

		public _IDocumentEvents_BeforeDocumentCloseEventHandler m_BeforeDocumentCloseDelegate;

		public _IDocumentEvents_BeforeDocumentPrintEventHandler m_BeforeDocumentPrintDelegate;

		public _IDocumentEvents_BeforeDocumentSaveEventHandler m_BeforeDocumentSaveDelegate;

		public _IDocumentEvents_OnLeftMouseClickEventHandler m_OnLeftMouseClickDelegate;

		public _IDocumentEvents_OnDocumentMergeEventHandler m_OnDocumentMergeDelegate;

		public _IDocumentEvents_OnMachineModeChangeEventHandler m_OnMachineModeChangeDelegate;

		public _IDocumentEvents_OnActiveWorkCoordinateChangedEventHandler m_OnActiveWorkCoordinateChangedDelegate;

		public _IDocumentEvents_OnRefreshEventHandler m_OnRefreshDelegate;

		public _IDocumentEvents_OnDigitizeEventHandler m_OnDigitizeDelegate;

		public _IDocumentEvents_OnDigitizeAbortEventHandler m_OnDigitizeAbortDelegate;

		public _IDocumentEvents_OnActiveSelectionSetChangedEventHandler m_OnActiveSelectionSetChangedDelegate;

		/// <summary>
		/// Filled in from Advise by an event provider, which uses it to Unadvise this sink.
		/// </summary>
		public int m_dwCookie;

		public void AfterDocumentPrint()
		{
			if (m_AfterDocumentPrintDelegate != null)
			{
				m_AfterDocumentPrintDelegate();
			}
		}

		public void AfterDocumentSave()
		{
			if (m_AfterDocumentSaveDelegate != null)
			{
				m_AfterDocumentSaveDelegate();
			}
		}

		public void BeforeDocumentClose()
		{
			if (m_BeforeDocumentCloseDelegate != null)
			{
				m_BeforeDocumentCloseDelegate();
			}
		}

		public void BeforeDocumentPrint()
		{
			if (m_BeforeDocumentPrintDelegate != null)
			{
				m_BeforeDocumentPrintDelegate();
			}
		}

		public void BeforeDocumentSave()
		{
			if (m_BeforeDocumentSaveDelegate != null)
			{
				m_BeforeDocumentSaveDelegate();
			}
		}

		public void OnLeftMouseClick(double pXCoord, double pYCoord, double pZCoord)
		{
			if (m_OnLeftMouseClickDelegate != null)
			{
				m_OnLeftMouseClickDelegate(pXCoord, pYCoord, pZCoord);
			}
		}

		public void OnDocumentMerge(string MergedDocumentPath)
		{
			if (m_OnDocumentMergeDelegate != null)
			{
				m_OnDocumentMergeDelegate(MergedDocumentPath);
			}
		}

		public void OnMachineModeChange(EspritConstants.espMachiningMode Mode)
		{
			if (m_OnMachineModeChangeDelegate != null)
			{
				m_OnMachineModeChangeDelegate(Mode);
			}
		}

		public void OnActiveWorkCoordinateChanged(object NewWorkCoordinate)
		{
			if (m_OnActiveWorkCoordinateChangedDelegate != null)
			{
				m_OnActiveWorkCoordinateChangedDelegate(NewWorkCoordinate);
			}
		}

		public void OnRefresh(EspritConstants.espRefreshType RefreshType, object Caller)
		{
			if (m_OnRefreshDelegate != null)
			{
				m_OnRefreshDelegate(RefreshType, Caller);
			}
		}

		/// <summary>
		/// The four values are passed to the handler exactly as received, in the same order.
		/// </summary>
		public void OnDigitize(object pMillMachine, object pPoint, [In][Out] int pAction, [In][Out] int pHitCounter)
		{
			if (m_OnDigitizeDelegate != null)
			{
				m_OnDigitizeDelegate(pMillMachine, pPoint, pAction, pHitCounter);
			}
		}

		public void OnDigitizeAbort()
		{
			if (m_OnDigitizeAbortDelegate != null)
			{
				m_OnDigitizeAbortDelegate();
			}
		}

		public void OnActiveSelectionSetChanged()
		{
			if (m_OnActiveSelectionSetChangedDelegate != null)
			{
				m_OnActiveSelectionSetChangedDelegate();
			}
		}

		/// <summary>
		/// Sets every delegate to null and the cookie to zero, so a new sink ignores all callbacks
		/// until a delegate is assigned.
		/// </summary>
		internal _IDocumentEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_AfterDocumentPrintDelegate = null;
			m_AfterDocumentSaveDelegate = null;
			m_BeforeDocumentCloseDelegate = null;
			m_BeforeDocumentPrintDelegate = null;
			m_BeforeDocumentSaveDelegate = null;
			m_OnLeftMouseClickDelegate = null;
			m_OnDocumentMergeDelegate = null;
			m_OnMachineModeChangeDelegate = null;
			m_OnActiveWorkCoordinateChangedDelegate = null;
			m_OnRefreshDelegate = null;
			m_OnDigitizeDelegate = null;
			m_OnDigitizeAbortDelegate = null;
			m_OnActiveSelectionSetChangedDelegate = null;
		}
	}
}
