/*
 * Connects .NET handlers to the parameter events of a COM object that exposes connection points.
 * The constructor only casts the supplied object to IConnectionPointContainer. The first add on
 * OnModify or OnUpdate calls Init, which finds the connection point and starts an empty helper
 * list. Each add advises a new sink helper and stores its cookie and handler in it. Each remove
 * detaches the first matching helper by cookie and releases the connection point once the list is
 * empty, all under a lock on the provider instance.
 */
#pragma warning disable 1591

using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace EspritTechnology
{
	   sealed partial class _IParameterEvents_EventProvider : IDisposable
    {
        private void Init()
        {
            IConnectionPoint pCP = null; //not inlined because it is used later
            // FindConnectionPoint looks the connection point up by this interface id; the
            // Guid(byte[]) constructor reads the first three fields of the 16 bytes in
            // little-endian order.
            Guid IID_Event = new Guid(new byte[] { 203, 24, 161, 240, 174, 27, 114, 79, 156, 152, 212, 41, 21, 193, 241, 162 });
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_Event, out pCP); 
            m_ConnectionPoint = (IConnectionPoint)pCP;
            // Init always starts a fresh, empty helper list, so the add accessors call it only
            // while m_ConnectionPoint is null: after construction, or after the last helper was
            // removed.
            m_aEventSinkHelpers = new ArrayList();
        }

        public event _IParameterEvents_OnModifyEventHandler OnModify
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  // Each handler gets its own helper and its own Advise call; adding the same
                  // handler twice makes two helpers with two cookies, and two removes are needed.
                  _IParameterEvents_SinkHelper helper = new _IParameterEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              // The cookie is kept because remove must pass it to Unadvise; if Advise
    	              // throws, the helper never reaches the list.
    	              helper.m_dwCookie = cookie;
    	              helper.m_OnModifyDelegate = value;
    	              m_aEventSinkHelpers.Add(helper);
                }
            }
            /// <summary>
            /// Detaches only the first helper whose delegate equals value. An unknown value, or a call after
            /// everything was released, changes nothing.
            /// </summary>
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // helperCount is read before RemoveAt, so the later test 1 >= helperCount
                        // holds only when this was the last helper in the shared list. Example:
                        // helpers for OnModify and OnUpdate give count 2 on the first remove, so
                        // the connection point stays; the next remove sees 1 and releases it.
                        int helperCount = m_aEventSinkHelpers.Count;
                        int i = 0;
                    
                        if (0 < helperCount)
                        {
                            do
                            {
                                _IParameterEvents_SinkHelper helper = (_IParameterEvents_SinkHelper)m_aEventSinkHelpers[i];

                                if ((helper.m_OnModifyDelegate != null) && (helper.m_OnModifyDelegate.Equals(value)))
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
        
        public event _IParameterEvents_OnUpdateEventHandler OnUpdate
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                    {
                       Init();
                    }

                  _IParameterEvents_SinkHelper helper = new _IParameterEvents_SinkHelper();
    	              int cookie = 0;
    	              m_ConnectionPoint.Advise(helper, out cookie);
    	              helper.m_dwCookie = cookie;
    	              helper.m_OnUpdateDelegate = value;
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
                                _IParameterEvents_SinkHelper helper = (_IParameterEvents_SinkHelper)m_aEventSinkHelpers[i];

                                // Helpers added through OnModify have a null OnUpdate slot and are
                                // skipped, so only OnUpdate subscriptions can match.
                                if ((helper.m_OnUpdateDelegate != null) && (helper.m_OnUpdateDelegate.Equals(value)))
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
        
        public _IParameterEvents_EventProvider(
              Object objectWithConnectionPoints
			  )
        {
            // The cast throws InvalidCastException for an object without
            // IConnectionPointContainer; no connection point is looked up until the first handler
            // is added.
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
