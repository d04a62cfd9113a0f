/*
 * Exposes the COM connection-point events of a container object as .NET events. Each handler added
 * gets its own sink helper, which is advised on one shared connection point; removing the handler
 * unadvises that helper. The constructor only stores the container. Init looks up the connection
 * point lazily on the first add and creates the helper list. Removing the last helper releases the
 * connection point and clears both fields, so a later add starts over. Every add and remove
 * accessor locks on this instance, so subscriptions to all events are serialized against the
 * shared list and connection point, and Dispose hands teardown to RemoveAllEventSinks.
 */
#pragma warning disable 1591    //Disable warning messages about XML comments not being present

using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Threading;
using EspritConstants;

namespace EspritTechnology
{
	internal sealed partial class _ITechnologyUtilityEvents_EventProvider : IDisposable
	{
		/// <summary>
		/// Looks up the connection point for the source interface identified by the GUID below and
		/// starts an empty helper list. It is called only from add accessors, under the lock, when
		/// m_ConnectionPoint is null: on first use and again after the last helper was removed.
		/// </summary>
		private void Init()
		{
			// FindConnectionPoint fills this through its out parameter; it is copied into the
			// field only once the call has returned.
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
			// The Guid(byte[]) constructor takes exactly sixteen bytes; together they name the
			// source interface the container is asked for.
			Guid connectionPointGuid = new Guid(new Byte[] 
					{  
						0x68, 0x39, 0x50, 
						0x57, 0x71, 0xB9, 
						0x05, 0x4C, 0xB4, 
						0x4E, 0xF9, 0x63, 
						0x4E, 0xAB, 0x0E, 
						0x78
					});
			//Find the connection point.
			m_ConnectionPointContainer.FindConnectionPoint(ref connectionPointGuid, out tempConnectionPoint);
			// The field is set only after FindConnectionPoint returns. A failing HRESULT from that
			// call is thrown as an exception before this line, so the field stays null and the
			// next add runs Init again, while the caller's finally still releases the lock.
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)tempConnectionPoint;
			// A fresh list for each connection: the list is dropped together with the connection
			// point, so helpers never outlive the connection they were advised on.
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}
		/// <summary>
		/// Each subscription is a separate COM advise. Adding the same handler twice creates two
		/// helpers with two cookies, and each must be removed on its own.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetToolsEventHandler OnGetTools
		{
			add
			{
				// Locks on this instance, the same monitor every accessor in the class uses,
				// because all events share m_ConnectionPoint and m_aEventSinkHelpers.
				Monitor.Enter(this);
				try
				{
					// Null on first use and again after the last helper of any event was removed;
					// in both cases Init finds the connection point anew.
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					// Advise registers the helper with the COM source and returns a cookie for
					// this registration. If it throws, the helper is never added to the list.
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					// The cookie is the only handle Unadvise accepts, so it is stored on the
					// helper for the remove accessor.
					eventSinkHelper.m_dwCookie = cookie;
					// Only this event's delegate field is assigned here; the helper's other
					// delegate fields are not touched.
					eventSinkHelper.m_OnGetToolsDelegate = value;
					// The list entry keeps the helper and its cookie reachable for the remove
					// accessor.
					m_aEventSinkHelpers.Add(eventSinkHelper);
				}
				finally
				{
					// Runs even when Init or Advise throws, so a failed subscription does not
					// leave the monitor held.
					Monitor.Exit(this);
				}
			}
			// Removes at most one subscription: the first helper, in list order, whose OnGetTools
			// delegate equals value. Example: handler h added twice gives helpers A and B at
			// indices 0 and 1. The first remove takes A and keeps the connection, and the second
			// takes B and, since the count was then 1, releases the connection point. A value
			// never added, or null, matches nothing and the call only locks and unlocks.
			remove
			{
				Monitor.Enter(this);
				try
				{
					// Null before the first add and after the last helper was removed; then there
					// is nothing to unsubscribe.
					if (m_aEventSinkHelpers != null)
					{
						// The loop exits right after its single RemoveAt, so shifted indices never
						// meet this stored bound.
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							// The null test guards the Equals call for helpers whose field for
							// this event was not set by this event's add. Delegate Equals compares
							// target and method, so a separately built delegate for the same
							// method and target also matches.
							if ((eventSinkHelper.m_OnGetToolsDelegate != null) && (eventSinkHelper.m_OnGetToolsDelegate.Equals(value)))
							{
								// The helper leaves the list before Unadvise is called on its
								// cookie.
								m_aEventSinkHelpers.RemoveAt(index);
								// Tells the COM source to stop calling this helper, using the
								// cookie saved in add.
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									// cEventSinkHelpers holds the count from before this removal,
									// so 1 means the list is now empty. The connection point
									// reference is released and both fields are cleared, which
									// makes the next add of any event call Init again.
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stops at the first match, so a handler added n times needs n
								// removes.
								break;
							}
						}
					}
				}
				finally
				{
					// Released on every path, including an exception from Unadvise or
					// ReleaseComObject.
					Monitor.Exit(this);
				}
			}
		}


		/// <summary>
		/// Same add and remove steps as OnGetTools, keyed on m_OnGetMaterialsDelegate. Helpers for
		/// every event share one list, so a remove here also scans helpers created for other events
		/// and skips them by the field test.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetMaterialsEventHandler OnGetMaterials
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					// The COM source holds this registration until Unadvise is called with the
					// returned cookie.
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetMaterialsDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetMaterialsDelegate != null) && (eventSinkHelper.m_OnGetMaterialsDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnGetTurretsDelegate. The connection point is shared, so whichever removal
		/// empties the list releases it: with one OnGetTurrets and one OnGetTools helper, removing
		/// either keeps the connection, and removing the other then releases it.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetTurretsEventHandler OnGetTurrets
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetTurretsDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetTurretsDelegate != null) && (eventSinkHelper.m_OnGetTurretsDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnGetStationsDelegate. Add never checks for an existing helper, so every add
		/// makes one Advise call on the COM source.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetStationsEventHandler OnGetStations
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetStationsDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetStationsDelegate != null) && (eventSinkHelper.m_OnGetStationsDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnGetSpindlesDelegate. A null handler passed to add is still advised and stored,
		/// and no remove matches it because the remove test skips null fields.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetSpindlesEventHandler OnGetSpindles
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetSpindlesDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetSpindlesDelegate != null) && (eventSinkHelper.m_OnGetSpindlesDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnGetNumberOfHeadDelegate. Add and remove hold the same monitor as every other
		/// event, so a remove here waits for an add of any event running on another thread.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetNumberOfHeadEventHandler OnGetNumberOfHead
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetNumberOfHeadDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetNumberOfHeadDelegate != null) && (eventSinkHelper.m_OnGetNumberOfHeadDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnPageMenuDelegate. If remove finds the match at index 2 of 5 helpers, the stored
		/// count is 5, so only that helper is unadvised and the connection stays open for the other
		/// four.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnPageMenuEventHandler OnPageMenu
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnPageMenuDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnPageMenuDelegate != null) && (eventSinkHelper.m_OnPageMenuDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnGetUnitDelegate. If the container cannot supply the connection point, Init
		/// throws on each add and no helper is stored.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetUnitEventHandler OnGetUnit
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetUnitDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetUnitDelegate != null) && (eventSinkHelper.m_OnGetUnitDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnItemMenuDelegate. A remove that arrives when no helper of any event exists
		/// finds the list null and returns without touching the connection point.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnItemMenuEventHandler OnItemMenu
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnItemMenuDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnItemMenuDelegate != null) && (eventSinkHelper.m_OnItemMenuDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnGetTypeOfCutsDelegate. Remove compares with Equals rather than reference
		/// identity, so unsubscribing with a new delegate built from the same method and target
		/// removes the earlier subscription.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetTypeOfCutsEventHandler OnGetTypeOfCuts
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetTypeOfCutsDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetTypeOfCutsDelegate != null) && (eventSinkHelper.m_OnGetTypeOfCutsDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnGetDefaultsDelegate. The cookie stored on the helper in add is what remove
		/// passes to Unadvise, pairing each removal with the exact registration it undoes.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetDefaultsEventHandler OnGetDefaults
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetDefaultsDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetDefaultsDelegate != null) && (eventSinkHelper.m_OnGetDefaultsDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnEditDelegate. After the last helper of any event has been removed, adding here
		/// first reruns Init, which queries the container again and builds a new empty list.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnEditEventHandler OnEdit
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnEditDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnEditDelegate != null) && (eventSinkHelper.m_OnEditDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnShutdownDelegate. Add runs in this order: lock, connect if needed, Advise,
		/// record the cookie and delegate, store the helper, unlock.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnShutdownEventHandler OnShutdown
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnShutdownDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnShutdownDelegate != null) && (eventSinkHelper.m_OnShutdownDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnConfigDelegate. Remove takes the helper out of the list, calls Unadvise, and
		/// only then, if the list is empty, releases the connection point.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnConfigEventHandler OnConfig
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnConfigDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnConfigDelegate != null) && (eventSinkHelper.m_OnConfigDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnExpressionBuilderDelegate. With helpers [A for OnEdit, B for this event],
		/// removing B's handler skips A at index 0 by the field test. It then removes B at index 1
		/// and keeps the connection, because the stored count was 2.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnExpressionBuilderEventHandler OnExpressionBuilder
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnExpressionBuilderDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnExpressionBuilderDelegate != null) && (eventSinkHelper.m_OnExpressionBuilderDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnFileDirectoryDelegate. The helper list is an untyped ArrayList, so each entry
		/// is cast back to the helper type when remove reads it.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnFileDirectoryEventHandler OnFileDirectory
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnFileDirectoryDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnFileDirectoryDelegate != null) && (eventSinkHelper.m_OnFileDirectoryDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnExpressionDebugDelegate. If Advise throws, finally releases the monitor and the
		/// list is unchanged, though Init may already have run and left the connection point set
		/// for the next add.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnExpressionDebugEventHandler OnExpressionDebug
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnExpressionDebugDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnExpressionDebugDelegate != null) && (eventSinkHelper.m_OnExpressionDebugDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_AfterOpenTechnologyFileDelegate. The same lifetime rule holds: the first add of
		/// any event opens the connection, and the removal that empties the list closes it.
		/// </summary>
		public event _ITechnologyUtilityEvents_AfterOpenTechnologyFileEventHandler AfterOpenTechnologyFile
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_AfterOpenTechnologyFileDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_AfterOpenTechnologyFileDelegate != null) && (eventSinkHelper.m_AfterOpenTechnologyFileDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									// Clearing the field here is what lets the null check in any
									// add accessor detect that Init must run again.
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnGetSteadyRestsDelegate. Removing a handler that was subscribed under another
		/// event does nothing here, because the match reads only this event's field.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetSteadyRestsEventHandler OnGetSteadyRests
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetSteadyRestsDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetSteadyRestsDelegate != null) && (eventSinkHelper.m_OnGetSteadyRestsDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnGetDefaultCaptionsDelegate. cEventSinkHelpers is the list size read under the
		/// lock, and no other accessor can change the list until this one unlocks.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetDefaultCaptionsEventHandler OnGetDefaultCaptions
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetDefaultCaptionsDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetDefaultCaptionsDelegate != null) && (eventSinkHelper.m_OnGetDefaultCaptionsDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnGetMachineModeDelegate. One helper is created per add even when other events
		/// already have helpers, so the COM source holds as many sinks as there are subscriptions
		/// across all events.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnGetMachineModeEventHandler OnGetMachineMode
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnGetMachineModeDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnGetMachineModeDelegate != null) && (eventSinkHelper.m_OnGetMachineModeDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnBeforeRebuildDelegate. ReleaseComObject in remove drops this object's reference
		/// to the connection point, while m_ConnectionPointContainer is kept so Init can query it
		/// again.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnBeforeRebuildEventHandler OnBeforeRebuild
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnBeforeRebuildDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnBeforeRebuildDelegate != null) && (eventSinkHelper.m_OnBeforeRebuildDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnFeedSpeedDelegate. Matches are taken first-found: with handlers h, g, h in list
		/// order, removing h takes the entry at index 0 and leaves g and the later h.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnFeedSpeedEventHandler OnFeedSpeed
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnFeedSpeedDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnFeedSpeedDelegate != null) && (eventSinkHelper.m_OnFeedSpeedDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnFormatValueDelegate. Unsubscribing when no subscription of any event exists
		/// only takes and releases the lock, because the list is null.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnFormatValueEventHandler OnFormatValue
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnFormatValueDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnFormatValueDelegate != null) && (eventSinkHelper.m_OnFormatValueDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Uses m_OnInitializeCompleteDelegate. As in the other events, the delegate is stored on
		/// the helper after Advise has returned its cookie.
		/// </summary>
		public event _ITechnologyUtilityEvents_OnInitializeCompleteEventHandler OnInitializeComplete
		{
			add
			{
				Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					//Now hook the callback interface to the connection point.
					_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = new _ITechnologyUtilityEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie;
					eventSinkHelper.m_OnInitializeCompleteDelegate = value;
					m_aEventSinkHelpers.Add(eventSinkHelper);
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
						int cEventSinkHelpers = m_aEventSinkHelpers.Count;
						for (int index = 0; index < cEventSinkHelpers; index++)
						{
							_ITechnologyUtilityEvents_SinkHelper eventSinkHelper = (_ITechnologyUtilityEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							if ((eventSinkHelper.m_OnInitializeCompleteDelegate != null) && (eventSinkHelper.m_OnInitializeCompleteDelegate.Equals(value)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								//We are not using m_aEventSinkHelpers.Count because 
								//m_aEventSinkHelpers could be set to null by another thread
								if (cEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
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
		/// Makes no COM call; the first add does that through Init. The cast throws
		/// InvalidCastException when the object does not provide IConnectionPointContainer.
		/// </summary>
		public _ITechnologyUtilityEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}
		/// <summary>
		/// Teardown goes to RemoveAllEventSinks. Dispose takes no lock itself, so any locking there
		/// is up to that method.
		/// </summary>
		public void Dispose()
		{
			// Runs this class's teardown directly.
			RemoveAllEventSinks();
			// Since the teardown has already run, the GC is told not to finalize this object.
			GC.SuppressFinalize(this);
		}
	} // end of sealed class _ITechnologyUtilityEvents_EventProvider
} // end of namespace EspritTechnology
#pragma warning restore 1591
