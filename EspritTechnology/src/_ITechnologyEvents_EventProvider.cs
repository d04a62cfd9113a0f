/*
 * Connects .NET handlers to the technology events of a COM object through one connection point,
 * following the same pattern for every event. The constructor only casts the supplied object to
 * IConnectionPointContainer; the first add of any event calls Init to find the connection point
 * and create the helper list. Every add creates its own sink helper, advises it, and stores the
 * cookie and the handler in that event's slot. Every remove searches the shared list for the first
 * helper whose slot for that event equals the handler, unadvises it, and releases the connection
 * point once the list is empty. All add and remove work locks the provider instance.
 */
#pragma warning disable 1591

using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace EspritTechnology
{
	   sealed partial class _ITechnologyEvents_EventProvider : IDisposable
    {
        private void Init()
        {
            IConnectionPoint pCP = null; //not inlined because it is used later
            // The connection point is looked up by this fixed interface id, passed by ref as
            // FindConnectionPoint requires; if the lookup throws, neither field is assigned and
            // the next add calls Init again.
            Guid IID_Event = new Guid(new byte[] { 230, 18, 155, 14, 212, 17, 206, 79, 147, 224, 209, 161, 132, 72, 127, 237 });
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_Event, out pCP); 
            m_ConnectionPoint = (IConnectionPoint)pCP;
            // The list is created here, not in the constructor, so it exists only while a
            // connection point is held; remove treats a null list as nothing to detach.
            m_aEventSinkHelpers = new ArrayList();
        }

        public event _ITechnologyEvents_OnModifyEventHandler OnModify
        {
            add
            {
                // Locking the provider instance makes the null check, Init and the append one
                // unit; without it two first adds could both run Init, and a helper appended to
                // the first list would be lost when the second replaced it.
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  // A helper is created per subscription, so the COM source calls every event on
                  // it, but it forwards only OnModify, the one slot filled below.
                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              // Storing the cookie from Advise is what lets remove call Unadvise for
    	              // exactly this helper later.
    	              helper.m_dwCookie = cookie;
    	              helper.m_OnModifyDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            /// <summary>
            /// Detaches the first helper whose delegate equals value, using delegate equality rather than
            /// reference identity. A handler never added, or a call after everything was released,
            /// changes nothing.
            /// </summary>
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // The count is captured before removal, so 1 >= helperCount means the list
                        // held only the matching helper and is empty after RemoveAt. Example:
                        // three helpers for three events; removing one sees count 3 and keeps the
                        // connection point open.
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                // The null check skips helpers filled for other events, whose
                                // OnModify slot is null, before Equals is called on this slot.
                                if ((helper.m_OnModifyDelegate != null) && (helper.m_OnModifyDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  // The helper leaves the list before Unadvise; if Unadvise
                                  // throws, the helper is already gone from the list and the
                                  // release step below is not reached.
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    // Releasing the connection point and nulling both fields
                                    // returns the provider to its initial state, so the next add
                                    // on any event runs Init again.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnKBMPageCommandEventHandler OnKBMPageCommand
        {
            add
            {
                lock(this)
                {
                    // Whichever event is subscribed first triggers Init; later subscriptions to
                    // this or any other event reuse the one connection point.
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              // Only the OnKBMPageCommand slot is set; the helper's other slots keep the
    	              // nulls from its constructor, so it ignores every other event.
    	              helper.m_dwCookie = cookie;
    	              helper.m_OnKBMPageCommandDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // A null list means no connection point is held, either before any add or
                        // after the last remove, so removing here does nothing.
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                // Example: list [A for OnModify, B for OnKBMPageCommand]; removing
                                // B's handler skips A at index 0, matches B at index 1, and keeps
                                // the connection point because the count read was 2.
                                if ((helper.m_OnKBMPageCommandDelegate != null) && (helper.m_OnKBMPageCommandDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnKBMItemCommandEventHandler OnKBMItemCommand
        {
            add
            {
                lock(this)
                {
                    // The first subscription to OnKBMItemCommand still finds the connection point
                    // already set if any other event was subscribed earlier, and then skips Init.
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              // Advise hands the helper to the COM source and returns a cookie for this
    	              // one connection; the local starts at 0, the same value the helper
    	              // constructor uses.
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              helper.m_dwCookie = cookie;
    	              helper.m_OnKBMItemCommandDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // The loop runs at most helperCount times and stops at the first match, so
                        // a handler added twice loses only its earliest helper per remove.
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                if ((helper.m_OnKBMItemCommandDelegate != null) && (helper.m_OnKBMItemCommandDelegate.Equals(value)))
                                {
                                  // RemoveAt shifts later helpers down one index, which does no
                                  // harm because the loop breaks right after this match.
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnExpressionEventHandler OnExpression
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              helper.m_dwCookie = cookie;
    	              // The handler is stored after Advise, so a call from the source in between
    	              // would find the slot null, and the helper would do nothing.
    	              helper.m_OnExpressionDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                // Delegate.Equals compares target and method, so a handler rebuilt
                                // from the same method on the same object still matches; a
                                // combined multicast delegate matches only an equal combination.
                                if ((helper.m_OnExpressionDelegate != null) && (helper.m_OnExpressionDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnBeforeCtrlSetDataEventHandler OnBeforeCtrlSetData
        {
            add
            {
                // Every add and remove, for any event, takes this same lock, so subscriptions to
                // different events are serialized against each other as well.
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              helper.m_dwCookie = cookie;
    	              // The handler stored here receives the ref flag through the helper, so what
    	              // it sets returns to the COM caller.
    	              helper.m_OnBeforeCtrlSetDataDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                // Example: handler h added twice makes helpers at index 0 and 1;
                                // one remove detaches index 0 only, and since the count read was
                                // 2, the connection point and the second helper stay.
                                if ((helper.m_OnBeforeCtrlSetDataDelegate != null) && (helper.m_OnBeforeCtrlSetDataDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // After this, a later add on any event sees m_ConnectionPoint
                                    // null and calls Init for a fresh connection point and list.
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnDigitizeEventHandler OnDigitize
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              helper.m_dwCookie = cookie;
    	              // The cookie and the handler are both set before the helper is appended, so
    	              // remove never sees a listed helper without them.
    	              helper.m_OnDigitizeDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Removing a handler that was never added walks every helper without a
                        // match and leaves all state as it was.
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                if ((helper.m_OnDigitizeDelegate != null) && (helper.m_OnDigitizeDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                // i advances only past helpers that did not match; a match always
                                // breaks out before reaching this step.
                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnShutdownEventHandler OnShutdown
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              // The cookie value is opaque here; it is only stored and later passed back
    	              // to Unadvise.
    	              helper.m_dwCookie = cookie;
    	              helper.m_OnShutdownDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock(this)
                {
                    // A remove after the last helper was detached finds the list null and returns
                    // without touching the released connection point.
                    if (m_aEventSinkHelpers != null)
                    {
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                if ((helper.m_OnShutdownDelegate != null) && (helper.m_OnShutdownDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnLoadToolEventHandler OnLoadTool
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       // If Init throws because the lookup fails, no helper is created and
                       // m_ConnectionPoint stays null, so the next add tries Init again.
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              helper.m_dwCookie = cookie;
    	              helper.m_OnLoadToolDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                // Removing null matches nothing: helpers with a null slot are
                                // skipped, and Equals on a stored delegate returns false for null.
                                if ((helper.m_OnLoadToolDelegate != null) && (helper.m_OnLoadToolDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnFeedSpeedEventHandler OnFeedSpeed
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              helper.m_dwCookie = cookie;
    	              // Filling only the OnFeedSpeed slot means an OnModify call from the source
    	              // is not forwarded by this helper, even though the two helper methods take
    	              // the same argument types.
    	              helper.m_OnFeedSpeedDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            /// <summary>
            /// Only the OnFeedSpeed slot is compared when searching for value.
            /// </summary>
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                if ((helper.m_OnFeedSpeedDelegate != null) && (helper.m_OnFeedSpeedDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  // The cookie comes from this helper's own Advise, so Unadvise
                                  // ends only this subscription; every other helper stays advised.
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    // ReleaseComObject drops the runtime wrapper's reference to
                                    // the connection point; nulling the field afterwards keeps
                                    // later code from using the released wrapper.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnDataValidationEventHandler OnDataValidation
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              helper.m_dwCookie = cookie;
    	              // The handler receives all three arguments by reference through the helper,
    	              // so what it writes goes back to the COM caller.
    	              helper.m_OnDataValidationDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                // The list and m_ConnectionPoint are set together in Init and
                                // cleared together below, so a non-null list comes with the
                                // connection point that Unadvise needs.
                                if ((helper.m_OnDataValidationDelegate != null) && (helper.m_OnDataValidationDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnGetToolEventHandler OnGetTool
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              helper.m_dwCookie = cookie;
    	              // The helper passes the OnGetTool handler a ref tool argument it can fill;
    	              // this accessor only stores the handler.
    	              helper.m_OnGetToolDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                // Example: the only helper in the list is for OnGetTool; removing
                                // its handler reads count 1, removes index 0, unadvises, and then
                                // releases the connection point.
                                if ((helper.m_OnGetToolDelegate != null) && (helper.m_OnGetToolDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public event _ITechnologyEvents_OnSetToolEventHandler OnSetTool
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       // This event takes the same path as every other: Init on the first
                       // subscription of any event, then one Advise per handler.
                       Init();
                    }

                  _ITechnologyEvents_SinkHelper helper = new _ITechnologyEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              helper.m_dwCookie = cookie;
    	              helper.m_OnSetToolDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _ITechnologyEvents_SinkHelper helper = (_ITechnologyEvents_SinkHelper)m_aEventSinkHelpers[i];

                                // The break after a match also keeps the loop from indexing past
                                // the shortened list, since helperCount is not updated after
                                // RemoveAt.
                                if ((helper.m_OnSetToolDelegate != null) && (helper.m_OnSetToolDelegate.Equals(value)))
                                {
                                  m_aEventSinkHelpers.RemoveAt(i);
                                  m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                                  if (1 >= helperCount)
                                  {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                  }
                                  break;
                                }

                                i++;
                            } while(i < helperCount);
                        }
                    }
                }
            }
        }
        
        public _ITechnologyEvents_EventProvider(
              Object objectWithConnectionPoints
			  )
        {
            // Only the cast happens here; an object without IConnectionPointContainer makes it
            // throw InvalidCastException, and no COM call is made until the first add.
            m_ConnectionPointContainer = (IConnectionPointContainer)objectWithConnectionPoints;
        }

        /// <summary>
        /// Runs the teardown now, then suppresses finalization so the destructor does not run it
        /// again.
        /// </summary>
        public void Dispose()
        {
            RemoveAllEventSinks();
            GC.SuppressFinalize(this);
        }
    }
}
