/*
 * Connects .NET event subscriptions to a COM connection point for four graphic notifications:
 * create, modify, delete and fired programmable event. Each add accessor takes a lock on the
 * provider and runs Init on first use. It then advises a new _IGraphicEvents_SinkHelper that holds
 * only the new delegate, and keeps that helper, with its cookie, in a list shared by all four
 * events. Each remove accessor finds the first helper holding an equal delegate and unadvises its
 * cookie. When that helper was the last in the list, it also releases the connection point and
 * clears both fields, so the next add starts again from Init.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;
namespace Esprit
{
	internal sealed partial class _IGraphicEvents_EventProvider : _IGraphicEvents_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor; Init queries it whenever the provider goes from no
		/// connection to its first subscription.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// One helper per live subscription across all four events, in the order added; Init
		/// creates it, and the last remove sets it back to null.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Null until an add runs Init and again after the last helper is removed; every add tests
		/// it to decide whether Init must run first.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs only inside an add accessor, under the lock, while m_ConnectionPoint is null. It
		/// resolves the connection point for the IID built below and starts an empty helper list,
		/// so both fields become non-null together.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			Guid gUID = new Guid(new byte[]
			{
				81,
				202,
				250,
				188,
				48,
				50,
				0,
				71,
				166,
				165,
				161,
				80,
				17,
				62,
				134,
				18
			});
			// If the lookup throws, neither field changes, and the error leaves the add accessor
			// after its finally block exits the lock.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref gUID, out connectionPoint);
			this.m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)connectionPoint;
			this.m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public event _IGraphicEvents_OnCreateEventHandler OnCreate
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
					// Each subscription gets its own helper and its own COM connection, so adding
					// the same handler twice advises twice and needs two removes.
					_IGraphicEvents_SinkHelper _IGraphicEvents_SinkHelper = new _IGraphicEvents_SinkHelper();
					int dwCookie = 0;
					// If Advise throws, the helper never reaches the list, so the list holds only
					// helpers whose connection succeeded.
					this.m_ConnectionPoint.Advise(_IGraphicEvents_SinkHelper, out dwCookie);
					_IGraphicEvents_SinkHelper.m_dwCookie = dwCookie;
					// Only this delegate is set; the helper's other callbacks find null delegates
					// and return without doing anything.
					_IGraphicEvents_SinkHelper.m_OnCreateDelegate = value;
					this.m_aEventSinkHelpers.Add(_IGraphicEvents_SinkHelper);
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
					// A null list means no subscription of any event is live, so the remove does
					// nothing; a handler that was never added also passes through the loop without
					// a match.
					if (this.m_aEventSinkHelpers != null)
					{
						// The count is read before RemoveAt, so num <= 1 below means this was the
						// last helper of any event, not just the last OnCreate helper.
						int num = this.m_aEventSinkHelpers.Count;
						int num2 = 0;
						if (0 < num)
						{
							do
							{
								_IGraphicEvents_SinkHelper _IGraphicEvents_SinkHelper = (_IGraphicEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								// Example: adding h twice gives [A, B]; the first remove drops A
								// with num 2 and keeps the connection, and a second remove drops B
								// with num 1 and releases it.
								if (_IGraphicEvents_SinkHelper.m_OnCreateDelegate != null && _IGraphicEvents_SinkHelper.m_OnCreateDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IGraphicEvents_SinkHelper.m_dwCookie);
									// Releasing the wrapper and nulling both fields returns the
									// provider to its starting state, so the next add of any event
									// runs Init again.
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

		public event _IGraphicEvents_OnModifyEventHandler OnModify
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
					_IGraphicEvents_SinkHelper _IGraphicEvents_SinkHelper = new _IGraphicEvents_SinkHelper();
					int dwCookie = 0;
					this.m_ConnectionPoint.Advise(_IGraphicEvents_SinkHelper, out dwCookie);
					_IGraphicEvents_SinkHelper.m_dwCookie = dwCookie;
					// The helper forwards only OnModify; its other callbacks stay inert.
					_IGraphicEvents_SinkHelper.m_OnModifyDelegate = value;
					this.m_aEventSinkHelpers.Add(_IGraphicEvents_SinkHelper);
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
								_IGraphicEvents_SinkHelper _IGraphicEvents_SinkHelper = (_IGraphicEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								// Helpers for the other events share this list and are skipped
								// because their m_OnModifyDelegate is null.
								if (_IGraphicEvents_SinkHelper.m_OnModifyDelegate != null && _IGraphicEvents_SinkHelper.m_OnModifyDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IGraphicEvents_SinkHelper.m_dwCookie);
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

		public event _IGraphicEvents_OnDeleteEventHandler OnDelete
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
					_IGraphicEvents_SinkHelper _IGraphicEvents_SinkHelper = new _IGraphicEvents_SinkHelper();
					int dwCookie = 0;
					this.m_ConnectionPoint.Advise(_IGraphicEvents_SinkHelper, out dwCookie);
					_IGraphicEvents_SinkHelper.m_dwCookie = dwCookie;
					_IGraphicEvents_SinkHelper.m_OnDeleteDelegate = value;
					this.m_aEventSinkHelpers.Add(_IGraphicEvents_SinkHelper);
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
								_IGraphicEvents_SinkHelper _IGraphicEvents_SinkHelper = (_IGraphicEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								// Example: with list [create helper, delete helper], removing the
								// delete handler sees num 2, removes index 1 and keeps the
								// connection point for the create helper.
								if (_IGraphicEvents_SinkHelper.m_OnDeleteDelegate != null && _IGraphicEvents_SinkHelper.m_OnDeleteDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IGraphicEvents_SinkHelper.m_dwCookie);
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

		public event _IGraphicEvents_OnFiredProgrammableEventEventHandler OnFiredProgrammableEvent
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
					_IGraphicEvents_SinkHelper _IGraphicEvents_SinkHelper = new _IGraphicEvents_SinkHelper();
					int dwCookie = 0;
					this.m_ConnectionPoint.Advise(_IGraphicEvents_SinkHelper, out dwCookie);
					_IGraphicEvents_SinkHelper.m_dwCookie = dwCookie;
					// Only the programmable-event delegate is set on this helper.
					_IGraphicEvents_SinkHelper.m_OnFiredProgrammableEventDelegate = value;
					this.m_aEventSinkHelpers.Add(_IGraphicEvents_SinkHelper);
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
								_IGraphicEvents_SinkHelper _IGraphicEvents_SinkHelper = (_IGraphicEvents_SinkHelper)this.m_aEventSinkHelpers[num2];
								if (_IGraphicEvents_SinkHelper.m_OnFiredProgrammableEventDelegate != null && _IGraphicEvents_SinkHelper.m_OnFiredProgrammableEventDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num2);
									this.m_ConnectionPoint.Unadvise(_IGraphicEvents_SinkHelper.m_dwCookie);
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

		public _IGraphicEvents_EventProvider(object container)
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
