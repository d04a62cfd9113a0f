/*
 * Connects .NET handlers to the COM connection-point events of a source object. The constructor
 * only stores the source as an IConnectionPointContainer. The first handler added to any event
 * looks up the connection point for one fixed interface ID and starts a list of sink helpers.
 * Every add advises a new sink helper that holds one delegate and its cookie, so each subscribed
 * handler has its own COM connection. A remove unadvises the first matching helper; when the
 * shared list's last helper goes, the connection point is released and both fields reset so a
 * later add starts over. Every add and remove body locks on the instance.
 */
using System;
using Microsoft.Win32;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;
using System.Threading;
using EspritConstants;
using EspritProperties;
using EspritGeometryBase;
using EspritGraphicsIO;
using EspritFeatures;

namespace Esprit
{
	[ComVisible(false)]
	internal sealed partial class _ISimulationEvents_EventProvider : _ISimulationEvents_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor and kept for the provider's lifetime, so Init can look the
		/// connection point up again after the last handler has been removed.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per subscribed handler, across all events, in order of
		/// subscription. It is null before the first add and again after the last remove, and the
		/// remove accessors test for that before searching.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Used for every Advise and Unadvise. Null means no connection is open, and each add
		/// accessor takes that as the signal to run Init.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Called only under the instance lock, from an add accessor, when no connection point is
		/// held. It asks the container for the connection point matching the fixed interface ID and
		/// starts an empty helper list, replacing any earlier list.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			// This is the ID of the event interface whose connection point is wanted. It is passed
			// by ref because the COM signature takes a pointer to the ID.
			Guid iIDISimulationEvents = new Guid("{15D95714-A811-40E5-9EB9-A92C1E1E020B}");
			// If this lookup fails, the exception leaves the add accessor before either field is
			// assigned. m_ConnectionPoint then stays null, so the next add tries again.
			m_ConnectionPointContainer.FindConnectionPoint(ref iIDISimulationEvents, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			// A fresh list is created each time a connection is opened, which keeps the rule that
			// a null list means nothing is subscribed.
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Each handler added here gets its own sink helper and its own Advise call. Subscribing
		/// the same handler twice therefore creates two COM connections, and the handler runs twice
		/// per callback.
		/// </summary>
		public event _ISimulationEvents_OnSimulateOperationEventHandler OnSimulateOperation
		{
		add
		{
			// Locks on the instance so that concurrent add and remove calls never see a half-built
			// connection point or list. Enter sits outside the try, so Exit in finally runs only
			// when the lock was actually taken.
			Monitor.Enter(this);
			try
			{
				// Connection is lazy: it is opened by the first add of any event, or by the first
				// add after every handler has been removed.
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				// The helper is the object the COM source calls back. Only this event's delegate
				// field is assigned on it.
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				// Advise hands the helper to the source and returns a cookie that identifies this
				// single connection. Unadvise later needs exactly this value.
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				_ISimulationEvents_SinkHelper.m_OnSimulateOperationDelegate = value;
				// The helper joins the list only after Advise has succeeded, so a failing Advise
				// leaves no entry behind.
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		// Removes at most one subscription: the first helper, in subscription order, whose
		// delegate for this event equals value. A handler added twice must be removed twice. A
		// value never added, or a remove before any add, changes nothing.
		remove
		{
			Monitor.Enter(this);
			try
			{
				// A null list means no connection is open, either because none was ever opened or
				// because it was already torn down, so there is nothing to unadvise.
				if (m_aEventSinkHelpers != null)
				{
					// The count is read before removal and covers the helpers of all events
					// together, not just this one.
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					// This check keeps the do-while from indexing element 0 of an empty list.
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// Delegate equality compares target and method, so a new delegate
							// built from the same method on the same object still matches. Helpers
							// registered for other events are skipped because their field for this
							// event was never assigned.
							if (_ISimulationEvents_SinkHelper.m_OnSimulateOperationDelegate != null && _ISimulationEvents_SinkHelper.m_OnSimulateOperationDelegate.Equals((object)value))
							{
								// The loop breaks right after this removal, so the captured count
								// and index are never used against the shorter list.
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								// Example: with helpers for OnBegin, OnEnd and this event, count
								// is 3 and two helpers remain, so the shared connection point
								// stays open. Teardown follows only when count was 1, meaning the
								// list is now empty.
								if (count > 1)
								{
									break;
								}
								// Releases the runtime callable wrapper of the connection point,
								// then nulls both fields. This returns the provider to its initial
								// state, so the next add calls Init and gets a fresh connection
								// point and list.
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							// No match at this index, so the search moves on. If the loop ends
							// without a match, the list and the connection are left unchanged.
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Follows the same scheme as OnSimulateOperation. The helper stores value in its OnBegin
		/// field, and the remove search reads only that field.
		/// </summary>
		public event _ISimulationEvents_OnBeginEventHandler OnBegin
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				// An earlier add for another event may already have opened the connection. In that
				// case this helper is advised on the same connection point.
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				_ISimulationEvents_SinkHelper.m_OnBeginDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// A helper created for OnBegin matches only an OnBegin remove, even
							// when the same delegate instance was also added to another event.
							if (_ISimulationEvents_SinkHelper.m_OnBeginDelegate != null && _ISimulationEvents_SinkHelper.m_OnBeginDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								// This point is reached only when the OnBegin helper was the
								// single entry left in the shared list.
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// The subscription and removal rules are the same as for the events above; only the helper
		/// field differs.
		/// </summary>
		public event _ISimulationEvents_OnEndEventHandler OnEnd
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				// Each Advise yields its own cookie, which lets this helper be unadvised later
				// without touching the other helpers on the same connection point.
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				_ISimulationEvents_SinkHelper.m_OnEndDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// The match is on the OnEnd field only. An equal delegate subscribed
							// to a different event stays in place.
							if (_ISimulationEvents_SinkHelper.m_OnEndDelegate != null && _ISimulationEvents_SinkHelper.m_OnEndDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								// Once the connection point is released and nulled, OnEnd and
								// every other event have no subscribers until the next add.
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme. Each added handler keeps its own connection until removed or until the
		/// provider tears down the shared state.
		/// </summary>
		public event _ISimulationEvents_OnStopEventHandler OnStop
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				// If this Advise throws, the new helper was never listed, and the lock is still
				// released by the finally block.
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				_ISimulationEvents_SinkHelper.m_OnStopDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// Because the search stops at the first equal delegate, removing a
							// handler added twice leaves the later subscription in place.
							if (_ISimulationEvents_SinkHelper.m_OnStopDelegate != null && _ISimulationEvents_SinkHelper.m_OnStopDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnPause field.
		/// </summary>
		public event _ISimulationEvents_OnPauseEventHandler OnPause
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				// This helper shares the connection point with every other currently subscribed
				// helper.
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				_ISimulationEvents_SinkHelper.m_OnPauseDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// Helpers for OnPlay or OnStop never match here, because their OnPause
							// field was not assigned.
							if (_ISimulationEvents_SinkHelper.m_OnPauseDelegate != null && _ISimulationEvents_SinkHelper.m_OnPauseDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								// Example: count 2 means one other helper, of any event, remains
								// after this removal, so the connection point stays open.
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnPlay field.
		/// </summary>
		public event _ISimulationEvents_OnPlayEventHandler OnPlay
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				// After a full teardown, this check finds null and reopens the connection through
				// Init.
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				_ISimulationEvents_SinkHelper.m_OnPlayDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// A delegate that merely has the same signature but points to a
							// different target does not count as equal, so it is not removed.
							if (_ISimulationEvents_SinkHelper.m_OnPlayDelegate != null && _ISimulationEvents_SinkHelper.m_OnPlayDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								// Teardown happens only here, inside a successful match, never on
								// a failed search.
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnStep field.
		/// </summary>
		public event _ISimulationEvents_OnStepEventHandler OnStep
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				// The cookie is stored on the helper itself, and remove reads it back from there.
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				_ISimulationEvents_SinkHelper.m_OnStepDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// The search is linear over all helpers of every event, so its cost
							// grows with the total number of subscriptions.
							if (_ISimulationEvents_SinkHelper.m_OnStepDelegate != null && _ISimulationEvents_SinkHelper.m_OnStepDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnMultiStep field.
		/// </summary>
		public event _ISimulationEvents_OnMultiStepEventHandler OnMultiStep
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				// Only the OnMultiStep field is assigned on this helper, which is the field its
				// remove search tests.
				_ISimulationEvents_SinkHelper.m_OnMultiStepDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// Separate from OnStep: each event has its own delegate field, so
							// handlers for one are never matched by a remove on the other.
							if (_ISimulationEvents_SinkHelper.m_OnMultiStepDelegate != null && _ISimulationEvents_SinkHelper.m_OnMultiStepDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnSimulateTool field.
		/// </summary>
		public event _ISimulationEvents_OnSimulateToolEventHandler OnSimulateTool
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				// Each subscription is its own connection, so this helper's callbacks do not
				// depend on any other helper staying registered.
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				_ISimulationEvents_SinkHelper.m_OnSimulateToolDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// If value is null, the Equals test fails for every helper, so nothing
							// is removed.
							if (_ISimulationEvents_SinkHelper.m_OnSimulateToolDelegate != null && _ISimulationEvents_SinkHelper.m_OnSimulateToolDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's AfterBegin field.
		/// </summary>
		public event _ISimulationEvents_AfterBeginEventHandler AfterBegin
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				// Adding is independent of OnBegin: a handler on AfterBegin is a separate helper
				// with its own cookie.
				_ISimulationEvents_SinkHelper.m_AfterBeginDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// Only helpers created by an AfterBegin add can match here.
							if (_ISimulationEvents_SinkHelper.m_AfterBeginDelegate != null && _ISimulationEvents_SinkHelper.m_AfterBeginDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnComplete field.
		/// </summary>
		public event _ISimulationEvents_OnCompleteEventHandler OnComplete
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				// If the connection point was opened by an earlier add, this call reuses it
				// without another lookup.
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				_ISimulationEvents_SinkHelper.m_OnCompleteDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// The first equal delegate, in subscription order, is the one removed.
							if (_ISimulationEvents_SinkHelper.m_OnCompleteDelegate != null && _ISimulationEvents_SinkHelper.m_OnCompleteDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								// After this release, the provider holds only the container until
								// the next add.
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnOperationStart field.
		/// </summary>
		public event _ISimulationEvents_OnOperationStartEventHandler OnOperationStart
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				// The helper is fully set up before it is listed, so a later remove always finds
				// both its cookie and its delegate.
				_ISimulationEvents_SinkHelper.m_OnOperationStartDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// The matching rule is the same as for the other events, applied to
							// the OnOperationStart field.
							if (_ISimulationEvents_SinkHelper.m_OnOperationStartDelegate != null && _ISimulationEvents_SinkHelper.m_OnOperationStartDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnOperationEnd field.
		/// </summary>
		public event _ISimulationEvents_OnOperationEndEventHandler OnOperationEnd
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				// Only the OnOperationEnd field is assigned on this helper.
				_ISimulationEvents_SinkHelper.m_OnOperationEndDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// Helpers for OnOperationStart never match here, even when they hold
							// the same delegate instance.
							if (_ISimulationEvents_SinkHelper.m_OnOperationEndDelegate != null && _ISimulationEvents_SinkHelper.m_OnOperationEndDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnToolCancel field.
		/// </summary>
		public event _ISimulationEvents_OnToolCancelEventHandler OnToolCancel
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				// This helper's cookie is unique among the connections on the shared point.
				_ISimulationEvents_SinkHelper.m_OnToolCancelDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// If no OnToolCancel helper equals value, the list, the connection and
							// the cookies all stay as they were.
							if (_ISimulationEvents_SinkHelper.m_OnToolCancelDelegate != null && _ISimulationEvents_SinkHelper.m_OnToolCancelDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnStepBack field.
		/// </summary>
		public event _ISimulationEvents_OnStepBackEventHandler OnStepBack
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				// Only the OnStepBack field is assigned; it is separate from the OnStep field.
				_ISimulationEvents_SinkHelper.m_OnStepBackDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// Helpers for OnStep are skipped here because their OnStepBack field
							// was not assigned.
							if (_ISimulationEvents_SinkHelper.m_OnStepBackDelegate != null && _ISimulationEvents_SinkHelper.m_OnStepBackDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnMultiStepBack field.
		/// </summary>
		public event _ISimulationEvents_OnMultiStepBackEventHandler OnMultiStepBack
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				// Only the OnMultiStepBack field is assigned on this helper.
				_ISimulationEvents_SinkHelper.m_OnMultiStepBackDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// The match is limited to the OnMultiStepBack field of each listed
							// helper.
							if (_ISimulationEvents_SinkHelper.m_OnMultiStepBackDelegate != null && _ISimulationEvents_SinkHelper.m_OnMultiStepBackDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same scheme, with the delegate kept in the helper's OnSimulateToolPathItem field.
		/// </summary>
		public event _ISimulationEvents_OnSimulateToolPathItemEventHandler OnSimulateToolPathItem
		{
		add
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = new _ISimulationEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_ISimulationEvents_SinkHelper, out pdwCookie);
				_ISimulationEvents_SinkHelper.m_dwCookie = pdwCookie;
				// Only the OnSimulateToolPathItem field is assigned, which is what its remove
				// search tests.
				_ISimulationEvents_SinkHelper.m_OnSimulateToolPathItemDelegate = value;
				m_aEventSinkHelpers.Add(_ISimulationEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		remove
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (num < count)
					{
						do
						{
							_ISimulationEvents_SinkHelper _ISimulationEvents_SinkHelper = (_ISimulationEvents_SinkHelper)m_aEventSinkHelpers[num];
							// As in every event, removal stops at the first equal delegate found
							// in subscription order.
							if (_ISimulationEvents_SinkHelper.m_OnSimulateToolPathItemDelegate != null && _ISimulationEvents_SinkHelper.m_OnSimulateToolPathItemDelegate.Equals((object)value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(_ISimulationEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								// Reaching this line means the list held a single helper of any
								// event. Releasing here leaves the provider ready for a fresh
								// Init.
								Marshal.ReleaseComObject((object)m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Opens no connection; that waits for the first added handler. The cast throws
		/// InvalidCastException when objRef does not implement IConnectionPointContainer.
		/// </summary>
		public _ISimulationEvents_EventProvider(object objRef)
		{
			// Kept for the provider's whole life, because Init may run again after every teardown.
			m_ConnectionPointContainer = (IConnectionPointContainer)objRef;
		}

		/// <summary>
		/// Releases all references to COM objects held onto by this .NET class.
		/// </summary>
		public void Dispose()
		{
			// The handler-removal step runs first. If it throws, the SuppressFinalize call below
			// is never reached.
			RemoveAllEventSinks();
			// Tells the runtime not to run a finalizer for this instance once Dispose has
			// completed its removal step.
			GC.SuppressFinalize(this);
		}
	}
}
