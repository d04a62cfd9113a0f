using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Esprit
{
  /// <summary>
  /// The class exposes a eventing model that .NET clients can use.
  /// Using this class shileds the user from:
  /// - Managing connection points.
  /// - managing the plumming to interface with the event.
  /// This is a sealed class. No COM object will be constructd and no calls through QueryInterface will be made.
  /// A new instance of the object is created and an event is established and connection point created..
  /// The consumer calls add to regiter the callback and calls 
  /// remove to delete the callback from the callback list.
  ///
  /// Dispose should be called on this object to release references to the connection point interface.
  /// </summary>
  internal sealed partial class _IStockAutomationEvents_EventProvider : _IStockAutomationEvents_Event, IDisposable
  {
    /// <summary>
    /// Set only by the constructor. Init asks it for the connection point every time one has to be
    /// found again.
    /// </summary>
    private IConnectionPointContainer m_ConnectionPointContainer;  // Reference to the connection point container object
    /// <summary>
    /// Null until the first add, and null again after the last sink is removed. It holds one sink
    /// per successful add, and each sink has exactly one delegate set.
    /// </summary>
    private System.Collections.ArrayList m_aEventSinkHelpers;      // List of _IStockAutomationEvents_SinkHelper objects
    /// <summary>
    /// Null means no sink is advised, and the next add then runs Init.
    /// </summary>
    private IConnectionPoint m_ConnectionPoint;                    // Reference to the connection point for this event

    /// <summary>
    /// Init runs only under the monitor and only when m_ConnectionPoint is null. It gives the
    /// provider a fresh, empty sink list.
    /// </summary>
    private void Init()
    {
      IConnectionPoint pCP = null;
      // Identifier of the outgoing interface that is passed to FindConnectionPoint.
      Guid guid = new Guid(new byte[] { 176, 173, 96, 213, 196, 40, 142, 65, 179, 11, 164, 192, 133, 39, 51, 190 });
      // A failure HRESULT here surfaces as an exception and leaves m_ConnectionPoint null, so a
      // later add tries the lookup again.
      m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pCP);
      m_ConnectionPoint = (IConnectionPoint)pCP;
      // The list is created after the lookup, so a failed lookup leaves both fields as they were.
      m_aEventSinkHelpers = new System.Collections.ArrayList();
    }

    // Interface: _IStockAutomationEvents  Event : OnCalculationStart 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _IStockAutomationEvents_OnCalculationStartEventHandler OnCalculationStart
    {
    add
    {
      // Every add and remove locks this same instance, so the list and the connection point are
      // changed by one call at a time.
      System.Threading.Monitor.Enter(this);
      try
      {
        // The connection point is looked up lazily: on the first add, or on the first add after
        // the last remove released it.
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        // Each registration gets its own sink, so a handler added twice gets two sinks and two
        // cookies.
        _IStockAutomationEvents_SinkHelper pSink = new _IStockAutomationEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        // This line runs only if Advise succeeded, so the list never holds a sink that was not
        // advised. Unadvise needs this cookie later.
        pSink.m_dwCookie = cookie;
        // The handler is set after Advise, so for a moment the sink is connected with no handler
        // for this event. Only this one field is set, and it is the field
        // remove_OnCalculationStart searches.
        pSink.m_OnCalculationStartDelegate = value;
        this.m_aEventSinkHelpers.Add(pSink);
      }
      finally
      {
        // The exit is in a finally block so an exception from Init or Advise cannot leave the
        // monitor held.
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
        // Removing before any add, or after the last sink was released, changes nothing.
        if (m_aEventSinkHelpers == null)
          return;
        // The count is read before RemoveAt. The loop stops right after a removal, so the index
        // shift that RemoveAt causes never matters.
        int count = this.m_aEventSinkHelpers.Count;
        for (int i = 0; i < count; i++)
        {
          _IStockAutomationEvents_SinkHelper pSink = (_IStockAutomationEvents_SinkHelper)this.m_aEventSinkHelpers[i];
          // Delegate equality compares target and method, so a new delegate for the same method
          // and object still matches. Sinks added for other events have this field null and are
          // skipped.
          if (pSink.m_OnCalculationStartDelegate != null && pSink.m_OnCalculationStartDelegate.Equals(value))
          {
            // Remove it and unadvise.
            this.m_aEventSinkHelpers.RemoveAt(i);
            // The sink is already out of the list. Unadvise with its cookie stops the source from
            // calling it.
            this.m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
            // Clean up the list if the count is 1
            if (count == 1)
            {
              // release the connection point.
              Marshal.ReleaseComObject(this.m_ConnectionPoint);
              // The list held only this sink. Both fields return to null, so the next add runs
              // Init and advises on a newly found connection point.
              this.m_ConnectionPoint = null;
              this.m_aEventSinkHelpers = null;
              // No more sinks
              return;
            }
            // Only the first matching sink is removed, so a handler added twice needs two removes.
            // A handler that was never added leaves everything unchanged.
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
    // Interface: _IStockAutomationEvents  Event : OnCalculationEnd 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _IStockAutomationEvents_OnCalculationEndEventHandler OnCalculationEnd
    {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        _IStockAutomationEvents_SinkHelper pSink = new _IStockAutomationEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        pSink.m_dwCookie = cookie;
        // Only m_OnCalculationEndDelegate is set, and remove_OnCalculationEnd looks at that field
        // alone.
        pSink.m_OnCalculationEndDelegate = value;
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
        for (int i = 0; i < count; i++)
        {
          _IStockAutomationEvents_SinkHelper pSink = (_IStockAutomationEvents_SinkHelper)this.m_aEventSinkHelpers[i];
          // This matches only sinks added through add_OnCalculationEnd. The first match is
          // removed, and the last sink releases the connection point.
          if (pSink.m_OnCalculationEndDelegate != null && pSink.m_OnCalculationEndDelegate.Equals(value))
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
    // Interface: _IStockAutomationEvents  Event : OnCalculationAbort 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _IStockAutomationEvents_OnCalculationAbortEventHandler OnCalculationAbort
    {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        _IStockAutomationEvents_SinkHelper pSink = new _IStockAutomationEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        pSink.m_dwCookie = cookie;
        // Only m_OnCalculationAbortDelegate is set, and remove_OnCalculationAbort looks at that
        // field alone.
        pSink.m_OnCalculationAbortDelegate = value;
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
        for (int i = 0; i < count; i++)
        {
          _IStockAutomationEvents_SinkHelper pSink = (_IStockAutomationEvents_SinkHelper)this.m_aEventSinkHelpers[i];
          // This matches only sinks added through add_OnCalculationAbort, and only the first of
          // them.
          if (pSink.m_OnCalculationAbortDelegate != null && pSink.m_OnCalculationAbortDelegate.Equals(value))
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
    // Interface: _IStockAutomationEvents  Event : OnCalculationError 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _IStockAutomationEvents_OnCalculationErrorEventHandler OnCalculationError
    {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        _IStockAutomationEvents_SinkHelper pSink = new _IStockAutomationEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        pSink.m_dwCookie = cookie;
        // Only m_OnCalculationErrorDelegate is set, and remove_OnCalculationError looks at that
        // field alone.
        pSink.m_OnCalculationErrorDelegate = value;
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
        for (int i = 0; i < count; i++)
        {
          _IStockAutomationEvents_SinkHelper pSink = (_IStockAutomationEvents_SinkHelper)this.m_aEventSinkHelpers[i];
          // This matches only sinks added through add_OnCalculationError, and only the first of
          // them.
          if (pSink.m_OnCalculationErrorDelegate != null && pSink.m_OnCalculationErrorDelegate.Equals(value))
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
    // Interface: _IStockAutomationEvents  Event : OnCalculationProgress 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _IStockAutomationEvents_OnCalculationProgressEventHandler OnCalculationProgress
    {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        _IStockAutomationEvents_SinkHelper pSink = new _IStockAutomationEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        pSink.m_dwCookie = cookie;
        // Only m_OnCalculationProgressDelegate is set, and remove_OnCalculationProgress looks at
        // that field alone.
        pSink.m_OnCalculationProgressDelegate = value;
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
        for (int i = 0; i < count; i++)
        {
          _IStockAutomationEvents_SinkHelper pSink = (_IStockAutomationEvents_SinkHelper)this.m_aEventSinkHelpers[i];
          // This matches only sinks added through add_OnCalculationProgress, and only the first of
          // them.
          if (pSink.m_OnCalculationProgressDelegate != null && pSink.m_OnCalculationProgressDelegate.Equals(value))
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
    // Interface: _IStockAutomationEvents  Event : OnNeedsRecalculation 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _IStockAutomationEvents_OnNeedsRecalculationEventHandler OnNeedsRecalculation
    {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        _IStockAutomationEvents_SinkHelper pSink = new _IStockAutomationEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        pSink.m_dwCookie = cookie;
        // Only m_OnNeedsRecalculationDelegate is set, and remove_OnNeedsRecalculation looks at
        // that field alone.
        pSink.m_OnNeedsRecalculationDelegate = value;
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
        for (int i = 0; i < count; i++)
        {
          _IStockAutomationEvents_SinkHelper pSink = (_IStockAutomationEvents_SinkHelper)this.m_aEventSinkHelpers[i];
          // This matches only sinks added through add_OnNeedsRecalculation, and only the first of
          // them.
          if (pSink.m_OnNeedsRecalculationDelegate != null && pSink.m_OnNeedsRecalculationDelegate.Equals(value))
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
    // Interface: _IStockAutomationEvents  Event : OnModeChange 
    /// <summary>
    /// Registers the event handler object to start receiving callbacks. 
    /// </summary>
    public event _IStockAutomationEvents_OnModeChangeEventHandler OnModeChange
    {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();
        int cookie = 0;
        _IStockAutomationEvents_SinkHelper pSink = new _IStockAutomationEvents_SinkHelper();
        // Obtain connection point and register the callback
        this.m_ConnectionPoint.Advise(pSink, out cookie);
        pSink.m_dwCookie = cookie;
        // Only m_OnModeChangeDelegate is set, and remove_OnModeChange looks at that field alone.
        pSink.m_OnModeChangeDelegate = value;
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
        for (int i = 0; i < count; i++)
        {
          _IStockAutomationEvents_SinkHelper pSink = (_IStockAutomationEvents_SinkHelper)this.m_aEventSinkHelpers[i];
          // This matches only sinks added through add_OnModeChange, and only the first of them.
          if (pSink.m_OnModeChangeDelegate != null && pSink.m_OnModeChangeDelegate.Equals(value))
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
    /// <param name="pCPC">This is an object that IConnectionPointContainer.</param>
    public _IStockAutomationEvents_EventProvider(object pCPC)
    {
      // The cast throws InvalidCastException if pCPC does not expose IConnectionPointContainer.
      // Nothing else is looked up until the first add.
      this.m_ConnectionPointContainer = (IConnectionPointContainer)pCPC;
    }

    /// <summary>
    /// Releases all references to COM objects held onto by this .NET class.
    /// </summary>
    public void Dispose()
    {
      // The finalization logic runs now, and SuppressFinalize stops the finalizer from running it
      // a second time.
      RemoveAllEventSinks();
      GC.SuppressFinalize(this);
    }
  }
}
