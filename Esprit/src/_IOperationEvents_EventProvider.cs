/*
 * Connects ten .NET events about operations to one COM connection point found on the wrapped
 * container. Subscribing to any event takes a lock on the provider and runs Init on first use. It
 * then advises a new _IOperationEvents_SinkHelper that carries only that event's delegate, and
 * appends the helper, with its cookie, to a list shared by all ten events. Each helper forwards
 * only to the delegate it holds. Unsubscribing finds the first helper with an equal delegate and
 * unadvises its cookie; if that was the last helper of any event, it also releases the connection
 * point and clears the list, so the next subscription restarts from Init.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;
namespace Esprit
{
	internal sealed partial class _IOperationEvents_EventProvider : _IOperationEvents_Event, IDisposable
	{
		/// <summary>
		/// Container given to the constructor; Init queries it each time the provider goes from no
		/// connection to its first subscription.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// One helper per live subscription across all ten events, in the order added; Init creates
		/// the list, and removing the last helper sets it to null.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Null means no connection is set up. Every add checks it to decide whether to run Init,
		/// and the last remove releases it and sets it back to null.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs under the lock from an add accessor. It resolves the connection point for the IID
		/// built below and starts a new empty helper list, so both fields become non-null together.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			Guid gUID = new Guid(new byte[]
			{
				125,
				244,
				66,
				145,
				14,
				109,
				243,
				77,
				168,
				94,
				225,
				58,
				205,
				23,
				235,
				49
			});
			// If this lookup throws, the error leaves the add accessor with both fields unchanged,
			// and the finally block there still exits the lock.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref gUID, out connectionPoint);
			this.m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)connectionPoint;
			this.m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public event _IOperationEvents_OnReorderEventHandler OnReorder
		{
		add
		{
			checked
			{
				try
				{
					// Locking on the provider itself serializes every add and remove of all ten
					// events, so no two of these accessors update the list or connection point at
					// once.
					Monitor.Enter(this);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					// A new helper per subscription gives each handler its own COM connection and
					// cookie; adding the same handler twice advises twice and needs two removes.
					_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = new _IOperationEvents_SinkHelper();
					int dwCookie = 0;
					// If Advise throws, the helper is dropped before it reaches the list, so the
					// list holds only connections that succeeded.
					this.m_ConnectionPoint.Advise(_IOperationEvents_SinkHelper, out dwCookie);
					_IOperationEvents_SinkHelper.m_dwCookie = dwCookie;
					// Only m_OnReorderDelegate is set; the helper's other callbacks see null
					// delegates and do nothing.
					_IOperationEvents_SinkHelper.m_OnReorderDelegate = value;
					this.m_aEventSinkHelpers.Add(_IOperationEvents_SinkHelper);
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		remove
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					// A null list means no subscription of any event is live, so this remove does
					// nothing.
					if (this.m_aEventSinkHelpers != null)
					{
						// Count is taken before RemoveAt, so num <= 1 below identifies the removal
						// of the very last helper in the shared list.
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = (_IOperationEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								// Helpers for other events are skipped because their
								// m_OnReorderDelegate is null. Delegate Equals compares target and
								// method, so an equal delegate built from the same method and
								// object still finds its helper.
								if (_IOperationEvents_SinkHelper.m_OnReorderDelegate != null && _IOperationEvents_SinkHelper.m_OnReorderDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IOperationEvents_SinkHelper.m_dwCookie);
									// Example: with one OnReorder helper and one Rebuild helper,
									// num is 2, so removing the OnReorder handler keeps the
									// connection point; removing the Rebuild handler afterwards
									// sees num 1 and releases it.
									if (num <= 1)
									{
										Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
									}
									break;
								}
								num2++;
							}
							while (num2 < num);
						}
					}
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}
		}

		public event _IOperationEvents_BeforeRebuildEventHandler BeforeRebuild
		{
		add
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					// The helper is advised before it is stored, so every stored helper carries
					// the cookie that Advise returned.
					_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = new _IOperationEvents_SinkHelper();
					int dwCookie = 0;
					this.m_ConnectionPoint.Advise(_IOperationEvents_SinkHelper, out dwCookie);
					_IOperationEvents_SinkHelper.m_dwCookie = dwCookie;
					_IOperationEvents_SinkHelper.m_BeforeRebuildDelegate = value;
					this.m_aEventSinkHelpers.Add(_IOperationEvents_SinkHelper);
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		remove
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_aEventSinkHelpers != null)
					{
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = (_IOperationEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								// Because of the break, only the first matching helper is removed;
								// if the handler was added twice, the second copy stays advised
								// until another remove.
								if (_IOperationEvents_SinkHelper.m_BeforeRebuildDelegate != null && _IOperationEvents_SinkHelper.m_BeforeRebuildDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IOperationEvents_SinkHelper.m_dwCookie);
									if (num <= 1)
									{
										Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
									}
									break;
								}
								num2++;
							}
							while (num2 < num);
						}
					}
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}
		}

		public event _IOperationEvents_AfterRebuildEventHandler AfterRebuild
		{
		add
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = new _IOperationEvents_SinkHelper();
					int dwCookie = 0;
					// The cookie written back on the next line is what Unadvise later needs to end
					// exactly this connection.
					this.m_ConnectionPoint.Advise(_IOperationEvents_SinkHelper, out dwCookie);
					_IOperationEvents_SinkHelper.m_dwCookie = dwCookie;
					_IOperationEvents_SinkHelper.m_AfterRebuildDelegate = value;
					this.m_aEventSinkHelpers.Add(_IOperationEvents_SinkHelper);
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		remove
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_aEventSinkHelpers != null)
					{
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = (_IOperationEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								// Example: with list [BeforeRebuild h1, AfterRebuild h2,
								// AfterRebuild h2], removing h2 from AfterRebuild skips index 0
								// and removes index 1 with num 3. The connection point and the
								// helper at index 2 stay in place.
								if (_IOperationEvents_SinkHelper.m_AfterRebuildDelegate != null && _IOperationEvents_SinkHelper.m_AfterRebuildDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IOperationEvents_SinkHelper.m_dwCookie);
									if (num <= 1)
									{
										Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
									}
									break;
								}
								num2++;
							}
							while (num2 < num);
						}
					}
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}
		}

		public event _IOperationEvents_RebuildEventHandler Rebuild
		{
		add
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = new _IOperationEvents_SinkHelper();
					int dwCookie = 0;
					this.m_ConnectionPoint.Advise(_IOperationEvents_SinkHelper, out dwCookie);
					_IOperationEvents_SinkHelper.m_dwCookie = dwCookie;
					// Only m_RebuildDelegate is set, so this helper ignores BeforeRebuild and
					// AfterRebuild callbacks.
					_IOperationEvents_SinkHelper.m_RebuildDelegate = value;
					this.m_aEventSinkHelpers.Add(_IOperationEvents_SinkHelper);
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		remove
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_aEventSinkHelpers != null)
					{
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = (_IOperationEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								if (_IOperationEvents_SinkHelper.m_RebuildDelegate != null && _IOperationEvents_SinkHelper.m_RebuildDelegate.Equals(value))
								{
									// The helper leaves the list before Unadvise runs. If Unadvise
									// throws, the helper is already gone, the release below is
									// skipped, and finally still exits the lock.
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IOperationEvents_SinkHelper.m_dwCookie);
									if (num <= 1)
									{
										Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
									}
									break;
								}
								num2++;
							}
							while (num2 < num);
						}
					}
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}
		}

		public event _IOperationEvents_BeforeReorderEventHandler BeforeReorder
		{
		add
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = new _IOperationEvents_SinkHelper();
					int dwCookie = 0;
					// By this point Init has run, either on an earlier add or just above, so both
					// m_ConnectionPoint and the list are set.
					this.m_ConnectionPoint.Advise(_IOperationEvents_SinkHelper, out dwCookie);
					_IOperationEvents_SinkHelper.m_dwCookie = dwCookie;
					_IOperationEvents_SinkHelper.m_BeforeReorderDelegate = value;
					this.m_aEventSinkHelpers.Add(_IOperationEvents_SinkHelper);
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		remove
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_aEventSinkHelpers != null)
					{
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = (_IOperationEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								// An unknown handler, or one only ever subscribed to another
								// event, walks the whole list without a match and changes nothing.
								if (_IOperationEvents_SinkHelper.m_BeforeReorderDelegate != null && _IOperationEvents_SinkHelper.m_BeforeReorderDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IOperationEvents_SinkHelper.m_dwCookie);
									if (num <= 1)
									{
										Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
									}
									break;
								}
								num2++;
							}
							while (num2 < num);
						}
					}
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}
		}

		public event _IOperationEvents_AfterReorderEventHandler AfterReorder
		{
		add
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = new _IOperationEvents_SinkHelper();
					int dwCookie = 0;
					this.m_ConnectionPoint.Advise(_IOperationEvents_SinkHelper, out dwCookie);
					_IOperationEvents_SinkHelper.m_dwCookie = dwCookie;
					_IOperationEvents_SinkHelper.m_AfterReorderDelegate = value;
					// Appending keeps subscription order, which is also the order in which the
					// remove loop searches.
					this.m_aEventSinkHelpers.Add(_IOperationEvents_SinkHelper);
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		remove
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_aEventSinkHelpers != null)
					{
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = (_IOperationEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								if (_IOperationEvents_SinkHelper.m_AfterReorderDelegate != null && _IOperationEvents_SinkHelper.m_AfterReorderDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IOperationEvents_SinkHelper.m_dwCookie);
									if (num <= 1)
									{
										// ReleaseComObject drops this wrapper's reference to the
										// connection point. Nulling the field afterwards stops
										// later accessors from using the released object and makes
										// the next add run Init.
										Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
									}
									break;
								}
								num2++;
							}
							while (num2 < num);
						}
					}
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}
		}

		public event _IOperationEvents_ProcessRulesEventHandler ProcessRules
		{
		add
		{
			checked
			{
				try
				{
					// This is the same lock as every other accessor here, so a ProcessRules add
					// cannot interleave with a remove that is releasing the connection point.
					Monitor.Enter(this);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = new _IOperationEvents_SinkHelper();
					int dwCookie = 0;
					this.m_ConnectionPoint.Advise(_IOperationEvents_SinkHelper, out dwCookie);
					_IOperationEvents_SinkHelper.m_dwCookie = dwCookie;
					_IOperationEvents_SinkHelper.m_ProcessRulesDelegate = value;
					this.m_aEventSinkHelpers.Add(_IOperationEvents_SinkHelper);
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		remove
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_aEventSinkHelpers != null)
					{
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = (_IOperationEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								// The null check skips helpers that belong to the other nine
								// events, which never set m_ProcessRulesDelegate.
								if (_IOperationEvents_SinkHelper.m_ProcessRulesDelegate != null && _IOperationEvents_SinkHelper.m_ProcessRulesDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IOperationEvents_SinkHelper.m_dwCookie);
									if (num <= 1)
									{
										Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
									}
									break;
								}
								num2++;
							}
							while (num2 < num);
						}
					}
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}
		}

		public event _IOperationEvents_OnToolPathChangedEventHandler OnToolPathChanged
		{
		add
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = new _IOperationEvents_SinkHelper();
					int dwCookie = 0;
					// The helper object itself is handed to Advise as the sink, which is why it
					// implements _IOperationEvents.
					this.m_ConnectionPoint.Advise(_IOperationEvents_SinkHelper, out dwCookie);
					_IOperationEvents_SinkHelper.m_dwCookie = dwCookie;
					_IOperationEvents_SinkHelper.m_OnToolPathChangedDelegate = value;
					this.m_aEventSinkHelpers.Add(_IOperationEvents_SinkHelper);
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		remove
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_aEventSinkHelpers != null)
					{
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = (_IOperationEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								// A match here removes only the OnToolPathChanged subscription;
								// helpers for other events keep their connections unless this was
								// the last helper overall.
								if (_IOperationEvents_SinkHelper.m_OnToolPathChangedDelegate != null && _IOperationEvents_SinkHelper.m_OnToolPathChangedDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IOperationEvents_SinkHelper.m_dwCookie);
									if (num <= 1)
									{
										Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
									}
									break;
								}
								num2++;
							}
							while (num2 < num);
						}
					}
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}
		}

		public event _IOperationEvents_BeforeClfileOutputEventHandler BeforeClfileOutput
		{
		add
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = new _IOperationEvents_SinkHelper();
					int dwCookie = 0;
					this.m_ConnectionPoint.Advise(_IOperationEvents_SinkHelper, out dwCookie);
					_IOperationEvents_SinkHelper.m_dwCookie = dwCookie;
					// The remove accessor finds this helper by comparing this stored delegate with
					// the one passed to remove.
					_IOperationEvents_SinkHelper.m_BeforeClfileOutputDelegate = value;
					this.m_aEventSinkHelpers.Add(_IOperationEvents_SinkHelper);
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		remove
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_aEventSinkHelpers != null)
					{
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = (_IOperationEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								if (_IOperationEvents_SinkHelper.m_BeforeClfileOutputDelegate != null && _IOperationEvents_SinkHelper.m_BeforeClfileOutputDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IOperationEvents_SinkHelper.m_dwCookie);
									// The test uses the count from before removal, so it fires
									// only when the list has just become empty.
									if (num <= 1)
									{
										Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
									}
									break;
								}
								num2++;
							}
							while (num2 < num);
						}
					}
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}
		}

		public event _IOperationEvents_AfterClfileOutputEventHandler AfterClfileOutput
		{
		add
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = new _IOperationEvents_SinkHelper();
					int dwCookie = 0;
					this.m_ConnectionPoint.Advise(_IOperationEvents_SinkHelper, out dwCookie);
					_IOperationEvents_SinkHelper.m_dwCookie = dwCookie;
					// Between Advise and this assignment the helper is already connected but has
					// no delegate, so a callback in that window does nothing.
					_IOperationEvents_SinkHelper.m_AfterClfileOutputDelegate = value;
					this.m_aEventSinkHelpers.Add(_IOperationEvents_SinkHelper);
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		remove
		{
			checked
			{
				try
				{
					Monitor.Enter(this);
					if (this.m_aEventSinkHelpers != null)
					{
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IOperationEvents_SinkHelper _IOperationEvents_SinkHelper = (_IOperationEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								if (_IOperationEvents_SinkHelper.m_AfterClfileOutputDelegate != null && _IOperationEvents_SinkHelper.m_AfterClfileOutputDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IOperationEvents_SinkHelper.m_dwCookie);
									if (num <= 1)
									{
										// After this release both fields are null, the same state
										// as a freshly constructed provider apart from the stored
										// container.
										Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
									}
									break;
								}
								num2++;
							}
							while (num2 < num);
						}
					}
				}
				finally
				{
					Monitor.Exit(this);
				}
			}
		}
		}

		public _IOperationEvents_EventProvider(object container)
		{
			// Stores the container cast to IConnectionPointContainer; the cast throws
			// InvalidCastException for an object without that interface, and no connection is made
			// until the first add.
			this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		/// <summary>
		/// Releases all references to COM objects held onto by this .NET class.
		/// </summary>
		public void Dispose()
		{
			// Cleanup is handed to RemoveAllEventSinks; SuppressFinalize then tells the runtime
			// that this instance needs no finalizer run.
			this.RemoveAllEventSinks();
			GC.SuppressFinalize(this);
		}
	}
}
