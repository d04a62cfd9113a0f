/*
 * Connects .NET event handlers for six COM file events (BeforeRemove, AfterRemove, BeforeUpdate,
 * AfterUpdate, OnModify, OnCreate) to a COM connection point. Each add accessor creates its own
 * _ICadFilesEvents_SinkHelper, registers it with Advise and keeps it in a list along with the
 * returned cookie. Each remove accessor finds the matching helper, calls Unadvise and releases the
 * connection point once the last helper is gone. The constructor only stores the container. Init
 * runs lazily on the first add, and again after a full teardown. Every accessor locks on the
 * instance.
 */
using System;
using System.Runtime.InteropServices;

#pragma warning disable 1591

namespace Esprit
{
	internal sealed partial class _ICadFilesEvents_EventProvider : _ICadFilesEvents_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor and never cleared here; Init asks it for the connection
		/// point each time a connection is rebuilt.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Holds one sink helper per subscription, in the order they were added. It is null before
		/// the first add and again after the last handler is removed, and the remove accessors
		/// treat null as "nothing subscribed".
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// A null value means "not connected"; every add accessor tests it to decide whether Init
		/// must run first.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Builds the event interface IID from a fixed 16-byte table, asks the container for the
		/// matching connection point and starts a new empty helper list. It must run before any
		/// Advise call and is only called under the lock held by an add accessor.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint pointer = null;
			System.Guid iID;
			byte[] iidBytes;
			iidBytes = new byte[16];
			iidBytes[0] = 167;
			iidBytes[1] = 194;
			iidBytes[2] = 209;
			iidBytes[3] = 170;
			iidBytes[4] = 58;
			iidBytes[5] = 131;
			iidBytes[6] = 64;
			iidBytes[7] = 65;
			iidBytes[8] = 171;
			iidBytes[9] = 192;
			iidBytes[10] = 38;
			iidBytes[11] = 68;
			iidBytes[12] = 121;
			iidBytes[13] = 164;
			iidBytes[14] = 150;
			iidBytes[15] = 31;
			// The Guid byte-array constructor needs exactly 16 bytes, which matches the table
			// length.
			iID = new System.Guid(iidBytes);
			this.m_ConnectionPointContainer.FindConnectionPoint(ref iID, out pointer);
			this.m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)pointer;
			// A fresh list is created here, so reconnecting after a full teardown starts with no
			// stale helpers.
			this.m_aEventSinkHelpers = new System.Collections.ArrayList();
			return;
		}
		/// <summary>
		/// Subscribing the same delegate twice creates two helpers and two separate Advise
		/// connections, so it takes two removes to detach both.
		/// </summary>
		public event _ICadFilesEvents_BeforeRemoveEventHandler BeforeRemove
		{
			add
			{
				// Locking the instance serialises adds and removes, so two threads cannot both run
				// Init or change the list at the same time. Enter sits outside the try, so Exit
				// only runs if the lock was taken.
				System.Threading.Monitor.Enter(this);
                int cookie;
                try
                {
                    _ICadFilesEvents_SinkHelper helper;
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    helper = new _ICadFilesEvents_SinkHelper();
                    // Advise registers the helper with the COM source and returns a cookie that
                    // Unadvise needs later. If Advise throws, the helper is never added to the
                    // list, and the finally block still releases the lock.
                    this.m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_BeforeRemoveDelegate = value;
                    this.m_aEventSinkHelpers.Add(helper);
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
					// Removing a delegate that was never added, or removing after full teardown,
					// finds a null list or no match and does nothing.
					if (this.m_aEventSinkHelpers != null)
					{
						// The count is read only once. That is safe because the loop breaks
						// straight after RemoveAt and never reads a shifted index.
						int count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						if (0 < count)
						{
							do
							{
								_ICadFilesEvents_SinkHelper helper = (_ICadFilesEvents_SinkHelper)this.m_aEventSinkHelpers[index];
								// Delegate Equals compares the target and the method. Only the
								// first matching helper is removed on each call, so one duplicate
								// subscription stays connected.
								if (null != helper.m_BeforeRemoveDelegate && helper.m_BeforeRemoveDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(index);
									this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
									// Worked example: with count 3 and a match at index 1, the
									// helper is removed and unadvised, and 1 < 3 breaks with the
									// connection point kept. With count 1, the check fails and
									// full teardown follows.
									if (1 < count)
									{
										break;
									}
									// Releasing the connection point and nulling both fields means
									// the next add calls Init again and gets a new connection
									// point.
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
									break;
								}
								index++;
							}
							while (index < count);
						}
					}
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Follows the same add and remove pattern as BeforeRemove, but matches and sets only the
		/// helper's AfterRemove delegate field.
		/// </summary>
		public event _ICadFilesEvents_AfterRemoveEventHandler AfterRemove
		{
			add
			{
				System.Threading.Monitor.Enter(this);
                int cookie;
                try
                {
                    _ICadFilesEvents_SinkHelper helper;
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    helper = new _ICadFilesEvents_SinkHelper();
                    this.m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_AfterRemoveDelegate = value;
                    this.m_aEventSinkHelpers.Add(helper);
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
					if (this.m_aEventSinkHelpers != null)
					{
						int count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						if (0 < count)
						{
							do
							{
								_ICadFilesEvents_SinkHelper helper = (_ICadFilesEvents_SinkHelper)this.m_aEventSinkHelpers[index];
								if (null != helper.m_AfterRemoveDelegate && helper.m_AfterRemoveDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(index);
									this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
									if (1 < count)
									{
										break;
									}
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
									break;
								}
								index++;
							}
							while (index < count);
						}
					}
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Same pattern again, using the BeforeUpdate delegate field of each helper.
		/// </summary>
		public event _ICadFilesEvents_BeforeUpdateEventHandler BeforeUpdate
		{
			add
			{
				System.Threading.Monitor.Enter(this);
                int cookie;
                try
                {
                    _ICadFilesEvents_SinkHelper helper;
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    helper = new _ICadFilesEvents_SinkHelper();
                    this.m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_BeforeUpdateDelegate = value;
                    this.m_aEventSinkHelpers.Add(helper);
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
					if (this.m_aEventSinkHelpers != null)
					{
						int count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						if (0 < count)
						{
							do
							{
								_ICadFilesEvents_SinkHelper helper = (_ICadFilesEvents_SinkHelper)this.m_aEventSinkHelpers[index];
								if (null != helper.m_BeforeUpdateDelegate && helper.m_BeforeUpdateDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(index);
									this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
									if (1 < count)
									{
										break;
									}
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
									break;
								}
								index++;
							}
							while (index < count);
						}
					}
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Same pattern, keyed on the AfterUpdate delegate field.
		/// </summary>
		public event _ICadFilesEvents_AfterUpdateEventHandler AfterUpdate
		{
			add
			{
				System.Threading.Monitor.Enter(this);
                int cookie;
                try
                {
                    _ICadFilesEvents_SinkHelper helper;
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    helper = new _ICadFilesEvents_SinkHelper();
                    this.m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_AfterUpdateDelegate = value;
                    this.m_aEventSinkHelpers.Add(helper);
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
					if (this.m_aEventSinkHelpers != null)
					{
						int count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						if (0 < count)
						{
							do
							{
								_ICadFilesEvents_SinkHelper helper = (_ICadFilesEvents_SinkHelper)this.m_aEventSinkHelpers[index];
								if (null != helper.m_AfterUpdateDelegate && helper.m_AfterUpdateDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(index);
									this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
									if (1 < count)
									{
										break;
									}
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
									break;
								}
								index++;
							}
							while (index < count);
						}
					}
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Same pattern, keyed on the OnModify delegate field.
		/// </summary>
		public event _ICadFilesEvents_OnModifyEventHandler OnModify
		{
			add
			{
				System.Threading.Monitor.Enter(this);
                int cookie;
                try
                {
                    _ICadFilesEvents_SinkHelper helper;
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    helper = new _ICadFilesEvents_SinkHelper();
                    this.m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_OnModifyDelegate = value;
                    this.m_aEventSinkHelpers.Add(helper);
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
					if (this.m_aEventSinkHelpers != null)
					{
						int count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						if (0 < count)
						{
							do
							{
								_ICadFilesEvents_SinkHelper helper = (_ICadFilesEvents_SinkHelper)this.m_aEventSinkHelpers[index];
								if (null != helper.m_OnModifyDelegate && helper.m_OnModifyDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(index);
									this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
									if (1 < count)
									{
										break;
									}
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
									break;
								}
								index++;
							}
							while (index < count);
						}
					}
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Same pattern, keyed on the OnCreate delegate field. Its remove accessor also releases
		/// the connection point when it removes the last helper.
		/// </summary>
		public event _ICadFilesEvents_OnCreateEventHandler OnCreate
		{
			add
			{
				System.Threading.Monitor.Enter(this);
                int cookie;
                try
                {
                    _ICadFilesEvents_SinkHelper helper;
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    helper = new _ICadFilesEvents_SinkHelper();
                    this.m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_OnCreateDelegate = value;
                    this.m_aEventSinkHelpers.Add(helper);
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
					if (this.m_aEventSinkHelpers != null)
					{
						int count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						if (0 < count)
						{
							do
							{
								_ICadFilesEvents_SinkHelper helper = (_ICadFilesEvents_SinkHelper)this.m_aEventSinkHelpers[index];
								if (null != helper.m_OnCreateDelegate && helper.m_OnCreateDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(index);
									this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
									if (1 < count)
									{
										break;
									}
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
									break;
								}
								index++;
							}
							while (index < count);
						}
					}
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// The cast throws InvalidCastException if the container does not implement
		/// IConnectionPointContainer. No connection is made until the first handler is added.
		/// </summary>
		public _ICadFilesEvents_EventProvider(object container)
		{
			this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}
		public void Dispose()
		{
			// Releases all references to COM objects held onto by this .NET class.
			this.RemoveAllEventSinks();
			// Dispose has already done the cleanup, so finalization is suppressed.
			GC.SuppressFinalize(this);
		}
	}
}
