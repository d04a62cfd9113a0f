#pragma warning disable 1591

using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Esprit
{
	/// <summary>
	/// The class exposes a eventing model that .NET clients can use.
	/// </summary>
	/// <remarks>
	/// Using this class shileds the user from:
	/// - Managing connection points.
	/// - managing the plumming to interface with the event.
	/// 
	/// This is a sealed class. No COM object will be constructd and no calls through QueryInterface will be made.
	/// 
	/// A new instance of the object is created and an event is established and connection point created..
	/// The consumer calls add to regiter the callback and calls 
	/// remove to delete the callback from the callback list.
	/// 
	/// Dispose should be called on this object to release references to the connection point interface.
	/// </remarks>
	internal sealed partial class _ISyncsEvents_EventProvider : _ISyncsEvents_Event, IDisposable
	{
    /// <summary>
    /// Set only by the constructor. Init asks it for the connection point each time one is needed
    /// again.
    /// </summary>
    private IConnectionPointContainer m_ConnectionPointContainer;  // Reference to the connection point container object
    /// <summary>
    /// Null until the first add, and null again after the last sink is removed.
    /// </summary>
    private System.Collections.ArrayList m_aEventSinkHelpers;      // List of _ISyncsEvents_SinkHelper objects
		/// <summary>
		/// Null means no sink is advised, and the next add then runs Init.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;                    // Reference to the connection point for this event

    private void Init() 
    {
			IConnectionPoint pCP = null; 
      // Identifier of the outgoing interface that is passed to FindConnectionPoint.
      Guid guid = new Guid(new byte[] {144,187,75,123,195,28,214,17,131,48,0,144,39,92,139,236});
      // A failure here surfaces as an exception and leaves m_ConnectionPoint null, so a later add
      // tries again.
      m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pCP);
			m_ConnectionPoint = (IConnectionPoint)pCP;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
    }

   // Interface: _ISyncsEvents  Event : OnReorder 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _ISyncsEvents_OnReorderEventHandler OnReorder
    {
    add
    {
			// All add and remove calls lock this instance, so the list and the connection point
			// change one call at a time.
			System.Threading.Monitor.Enter(this);		
			try		
			{		
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        _ISyncsEvents_SinkHelper pSink = new _ISyncsEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        // This line runs only after Advise succeeded, so the list never holds a sink that was not
        // advised. Unadvise later needs this cookie.
        pSink.m_dwCookie = cookie;
        // Only this delegate field is set, so only remove_OnReorder finds this sink.
        pSink.m_OnReorderDelegate = value;
        this.m_aEventSinkHelpers.Add(pSink);
			}
			finally		
			{		
				// The exit is in a finally block so an exception from Init or Advise still
				// releases the lock.
				System.Threading.Monitor.Exit(this);	
			}
		}

    /// <summary>
    /// Unregisters the event handler object. 
    /// </summary>
    remove
    {
			System.Threading.Monitor.Enter(this);		
			try		
			{		
        // Removing before any add, or after the last sink was released, does nothing.
        if (m_aEventSinkHelpers == null)
          return;
        // The count is read before RemoveAt. The loop exits right after removing, so the index
        // shift is harmless.
        int count = this.m_aEventSinkHelpers.Count;
        for (int i = 0; i<count; i++)
        {
          _ISyncsEvents_SinkHelper pSink = (_ISyncsEvents_SinkHelper) this.m_aEventSinkHelpers[i];
          // Delegate equality compares target and method. Sinks for other events have this field
          // null and are skipped.
          if (pSink.m_OnReorderDelegate != null && pSink.m_OnReorderDelegate.Equals(value))
          {
            // Remove it and unadvise.
            this.m_aEventSinkHelpers.RemoveAt(i);
            this.m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
            // Clean up the list if the count is 1
            if (count == 1)
            {
              // release the connection point.
              Marshal.ReleaseComObject(this.m_ConnectionPoint);
              // The list held only this sink, so the connection point is dropped and the next add
              // runs Init again.
              this.m_ConnectionPoint = null;
              this.m_aEventSinkHelpers = null;
              // No more sinks
              return;
            }
            // Only the first match is removed, so a handler added twice needs two removes.
            break;
          }
        }
			}
			finally		
			{		
				System.Threading.Monitor.Exit(this);	
			}
		}
    }
   // Interface: _ISyncsEvents  Event : OnCreate 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _ISyncsEvents_OnCreateEventHandler OnCreate
    {
    add
    {
			System.Threading.Monitor.Enter(this);		
			try		
			{		
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        _ISyncsEvents_SinkHelper pSink = new _ISyncsEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        pSink.m_dwCookie = cookie;
        // Only m_OnCreateDelegate is set, and remove_OnCreate searches that field alone.
        pSink.m_OnCreateDelegate = value;
        this.m_aEventSinkHelpers.Add(pSink);
			}
			finally		
			{		
				System.Threading.Monitor.Exit(this);	
			}
		}

    /// <summary>
    /// Unregisters the event handler object. 
    /// </summary>
    remove
    {
			System.Threading.Monitor.Enter(this);		
			try		
			{		
        if (m_aEventSinkHelpers == null)
          return;
        int count = this.m_aEventSinkHelpers.Count;
        for (int i = 0; i<count; i++)
        {
          _ISyncsEvents_SinkHelper pSink = (_ISyncsEvents_SinkHelper) this.m_aEventSinkHelpers[i];
          if (pSink.m_OnCreateDelegate != null && pSink.m_OnCreateDelegate.Equals(value))
          {
            // Remove it and unadvise.
            this.m_aEventSinkHelpers.RemoveAt(i);
            this.m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
            // Clean up the list if the count is 1
            if (count == 1)
            {
              // release the connection point.
              Marshal.ReleaseComObject(this.m_ConnectionPoint);
              this.m_ConnectionPoint = null;
              this.m_aEventSinkHelpers = null;
              // No more sinks
              return;
            }
            break;
          }
        }
			}
			finally		
			{		
				System.Threading.Monitor.Exit(this);	
			}
		}
    }
   // Interface: _ISyncsEvents  Event : OnDelete 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _ISyncsEvents_OnDeleteEventHandler OnDelete
    {
    add
    {
			System.Threading.Monitor.Enter(this);		
			try		
			{		
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        _ISyncsEvents_SinkHelper pSink = new _ISyncsEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        pSink.m_dwCookie = cookie;
        // Only m_OnDeleteDelegate is set, and remove_OnDelete searches that field alone.
        pSink.m_OnDeleteDelegate = value;
        this.m_aEventSinkHelpers.Add(pSink);
			}
			finally		
			{		
				System.Threading.Monitor.Exit(this);	
			}
		}

    /// <summary>
    /// Unregisters the event handler object. 
    /// </summary>
    remove
    {
			System.Threading.Monitor.Enter(this);		
			try		
			{		
        if (m_aEventSinkHelpers == null)
          return;
        int count = this.m_aEventSinkHelpers.Count;
        for (int i = 0; i<count; i++)
        {
          _ISyncsEvents_SinkHelper pSink = (_ISyncsEvents_SinkHelper) this.m_aEventSinkHelpers[i];
          if (pSink.m_OnDeleteDelegate != null && pSink.m_OnDeleteDelegate.Equals(value))
          {
            // Remove it and unadvise.
            this.m_aEventSinkHelpers.RemoveAt(i);
            this.m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
            // Clean up the list if the count is 1
            if (count == 1)
            {
              // release the connection point.
              Marshal.ReleaseComObject(this.m_ConnectionPoint);
              this.m_ConnectionPoint = null;
              this.m_aEventSinkHelpers = null;
              // No more sinks
              return;
            }
            break;
          }
        }
			}
			finally		
			{		
				System.Threading.Monitor.Exit(this);	
			}
		}
    }
   // Interface: _ISyncsEvents  Event : OnModify 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _ISyncsEvents_OnModifyEventHandler OnModify
    {
    add
    {
			System.Threading.Monitor.Enter(this);		
			try		
			{		
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        _ISyncsEvents_SinkHelper pSink = new _ISyncsEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        pSink.m_dwCookie = cookie;
        // Only m_OnModifyDelegate is set, and remove_OnModify searches that field alone.
        pSink.m_OnModifyDelegate = value;
        this.m_aEventSinkHelpers.Add(pSink);
			}
			finally		
			{		
				System.Threading.Monitor.Exit(this);	
			}
		}

    /// <summary>
    /// Unregisters the event handler object. 
    /// </summary>
    remove
    {
			System.Threading.Monitor.Enter(this);		
			try		
			{		
        if (m_aEventSinkHelpers == null)
          return;
        int count = this.m_aEventSinkHelpers.Count;
        for (int i = 0; i<count; i++)
        {
          _ISyncsEvents_SinkHelper pSink = (_ISyncsEvents_SinkHelper) this.m_aEventSinkHelpers[i];
          if (pSink.m_OnModifyDelegate != null && pSink.m_OnModifyDelegate.Equals(value))
          {
            // Remove it and unadvise.
            this.m_aEventSinkHelpers.RemoveAt(i);
            this.m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
            // Clean up the list if the count is 1
            if (count == 1)
            {
              // release the connection point.
              Marshal.ReleaseComObject(this.m_ConnectionPoint);
              this.m_ConnectionPoint = null;
              this.m_aEventSinkHelpers = null;
              // No more sinks
              return;
            }
            break;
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
		/// Constructs the class.
		/// </summary>
		/// <param name="pCPC">This is an object that IConnectionPointContainer</param>
		public _ISyncsEvents_EventProvider(object pCPC)
		{
      // The cast throws InvalidCastException if pCPC lacks IConnectionPointContainer. The
      // connection point is looked up only on the first add.
      this.m_ConnectionPointContainer = (IConnectionPointContainer)pCPC;
    }

		/// <summary>
		/// Releases all references to COM objects held onto by this .NET class.
		/// </summary>
		public void Dispose()
		{
			// The finalization logic runs now, and SuppressFinalize keeps the finalizer from
			// repeating it.
			RemoveAllEventSinks();	
			GC.SuppressFinalize(this);
		}
	}
}
