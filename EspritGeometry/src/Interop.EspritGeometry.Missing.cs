/*
 * Declares the COM interop surface of a geometry type library and the event plumbing behind its
 * modify notifications. Each coclass interface pairs a geometry interface with
 * _IOnModifyEvent_Event, so one reference gives both the geometry members and the OnBeforeModify
 * and OnModify events. Adding a handler through that interface creates one sink helper that holds
 * only that delegate. The first subscription looks up the object's connection point. Each helper
 * is advised, and its cookie is kept in a list. The source object then calls the helper's methods,
 * which forward to the stored delegate. Remove, Dispose and the finalizer undo this under a lock
 * on the provider.
 */
namespace EspritGeometry
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    // Declarations of this type library that the other files use and that were not written out:
    // the coclass interfaces over the I-interfaces, IComEllipseArc, IStream, _ULARGE_INTEGER, and
    // the modify events (_IOnModifyEvent_Event, ComPlane_Event, their delegates, sink helper and
    // event provider, and the events of the coclasses that list them).

    [ComImport, Guid("C1AA8D6F-7FF7-4BDA-A450-BE7FA6AA1921"), CoClass(typeof(ComArcClass))]
    public interface ComArc : EspritGeometryBase.IComArc, _IOnModifyEvent_Event
    {
    }

    /// <summary>
    /// The CoClass attribute lets C# code write new ComCircle() and get a ComCircleClass. The
    /// inherited event interface adds the two modify events to the same reference.
    /// </summary>
    [ComImport, Guid("6B10E648-47DF-4C9A-9BA0-82319297BD76"), CoClass(typeof(ComCircleClass))]
    public interface ComCircle : EspritGeometryBase.IComCircle, _IOnModifyEvent_Event
    {
    }

    [ComImport, Guid("01E22A2F-2258-4A9B-B66C-2B6703BB09D5"), CoClass(typeof(ComCurveClass))]
    public interface ComCurve : EspritGeometryBase.IComCurve, _IOnModifyEvent_Event
    {
    }

    [ComImport, Guid("AE4B05AA-5D80-4D29-B8BE-F83A85AC71AD"), CoClass(typeof(ComEllipseClass))]
    public interface ComEllipse : EspritGeometryBase.IComEllipse, _IOnModifyEvent_Event
    {
    }

    /// <summary>
    /// No file holds this interface's IID or members (none is called), so the Guid here is a new
    /// one, not the host's.
    /// </summary>
    [ComImport, Guid("B6F67DCF-2F08-4611-B685-80706EF01192"), TypeLibType((short) 4288)]
    public interface IComEllipseArc
    {
    }

    /// <summary>
    /// IComEllipseArc declares no members, so this interface exposes only the two modify events.
    /// </summary>
    [ComImport, Guid("B6F67DCF-2F08-4611-B685-80706EF01192"), CoClass(typeof(ComEllipseArcClass))]
    public interface ComEllipseArc : IComEllipseArc, _IOnModifyEvent_Event
    {
    }

    [ComImport, Guid("2D7521E4-F697-429F-BA03-FB0B5EEF3B1D"), CoClass(typeof(ComLineClass))]
    public interface ComLine : EspritGeometryBase.IComLine, _IOnModifyEvent_Event
    {
    }

    [ComImport, Guid("3A5FE6B7-5CA8-4EC7-BCF7-F26D9F2C588A"), CoClass(typeof(ComMatrixClass))]
    public interface ComMatrix : EspritGeometryBase.IComMatrix, _IOnModifyEvent_Event
    {
    }

    /// <summary>
    /// The plane has no I-interface in the files, so the Guid here is a new one, not the host's.
    /// </summary>
    [ComImport, Guid("59FC7B78-7B96-4BE1-92A3-6C0CD290AEA1"), CoClass(typeof(ComPlaneClass))]
    public interface ComPlane : ComPlane_Event
    {
    }

    /// <summary>
    /// As with the other coclass interfaces, a cast from a ComPointClass instance to this type also
    /// makes the modify events available.
    /// </summary>
    [ComImport, Guid("A140F468-4214-48C5-A303-C1FFC2AA4F47"), CoClass(typeof(ComPointClass))]
    public interface ComPoint : EspritGeometryBase.IComPoint, _IOnModifyEvent_Event
    {
    }

    [ComImport, Guid("9A7D0AA1-8146-47E1-854D-767EF7CCC0DF"), CoClass(typeof(ComSegmentClass))]
    public interface ComSegment : EspritGeometryBase.IComSegment, _IOnModifyEvent_Event
    {
    }

    [ComImport, Guid("64CACBC6-5FFE-440C-9653-97FC5DC6F929"), CoClass(typeof(ComVectorClass))]
    public interface ComVector : EspritGeometryBase.IComVector, _IOnModifyEvent_Event
    {
    }

    /// <summary>
    /// The factory has no I-interface in the files, so the Guid here is a new one, not the host's.
    /// </summary>
    [ComImport, Guid("99D77A50-8917-4B80-B9AC-683A00C7238F"), CoClass(typeof(GeometricPrimitiveFactoryClass))]
    public interface GeometricPrimitiveFactory
    {
    }

    /// <summary>
    /// Only handed through IPersistStream.Load and Save here; no member is called, so only the
    /// base is declared.
    /// </summary>
    [ComImport, Guid("0000000C-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IStream : ISequentialStream
    {
    }

    /// <summary>
    /// Pack = 8 with one ulong field gives an 8-byte struct on an 8-byte boundary, the layout of an
    /// unsigned 64-bit integer passed across COM.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 8)]
    public struct _ULARGE_INTEGER
    {
        /// <summary>
        /// Holds the whole 64-bit value, for example 5368709120 for a five-gigabyte size; there are
        /// no separate low and high halves.
        /// </summary>
        public ulong QuadPart;
    }

    /// <summary>
    /// The modify events pass no arguments, so a handler that needs the new state must read it back
    /// from the object itself.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IOnModifyEvent_OnBeforeModifyEventHandler();

    [ComVisible(false)]
    public delegate void _IOnModifyEvent_OnModifyEventHandler();

    /// <summary>
    /// The ComEventInterface attribute tells the runtime to build an _IOnModifyEvent_EventProvider
    /// over the object the first time a handler is added or removed through this interface.
    /// </summary>
    [ComEventInterface(typeof(EspritGeometryBase._IOnModifyEvent), typeof(_IOnModifyEvent_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IOnModifyEvent_Event
    {
        event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    /// <summary>
    /// ComPlaneClass names its source interface _IOnModifyEvent as the other coclasses do, so
    /// its event interface carries the same two events.
    /// </summary>
    [TypeLibType((short) 16), ComVisible(false)]
    public interface ComPlane_Event : _IOnModifyEvent_Event
    {
    }

    public partial class ComArcClass
    {
        /// <summary>
        /// Extern events on a ComImport class have no C# body; the runtime implements their add and
        /// remove accessors through the event interface's provider.
        /// </summary>
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComCircleClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;

        // The class's own get_/set_ methods can't stand for the properties of its default
        // interface in C#; these explicit implementations reach the same native members.
        extern EspritGeometryBase.geoElementType EspritGeometryBase.IComCircle.Type { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern bool EspritGeometryBase.IComCircle.EventsEnabled { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        /// <summary>
        /// MarshalAs(UnmanagedType.Interface) passes the point as a plain interface pointer in both
        /// directions, not as a variant or IDispatch.
        /// </summary>
        extern EspritGeometryBase.IComPoint EspritGeometryBase.IComCircle.CenterPoint { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)] set; }
        extern double EspritGeometryBase.IComCircle.Radius { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        extern EspritGeometryBase.IComVector EspritGeometryBase.IComCircle.U { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)] set; }
        extern EspritGeometryBase.IComVector EspritGeometryBase.IComCircle.V { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)] set; }
    }

    public partial class ComCurveClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComEllipseClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;

        // The class's own get_/set_ methods can't stand for the properties of its default
        // interface in C#; these explicit implementations reach the same native members.
        extern EspritGeometryBase.geoElementType EspritGeometryBase.IComEllipse.Type { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern bool EspritGeometryBase.IComEllipse.EventsEnabled { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        /// <summary>
        /// The same native getters and setters are reached whether the caller uses the class
        /// directly or casts to IComEllipse.
        /// </summary>
        extern EspritGeometryBase.IComPoint EspritGeometryBase.IComEllipse.CenterPoint { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)] set; }
        extern double EspritGeometryBase.IComEllipse.MajorRadius { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        extern double EspritGeometryBase.IComEllipse.MinorRadius { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        extern EspritGeometryBase.IComVector EspritGeometryBase.IComEllipse.U { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)] set; }
        extern EspritGeometryBase.IComVector EspritGeometryBase.IComEllipse.V { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)] set; }
    }

    public partial class ComEllipseArcClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComLineClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComMatrixClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComPlaneClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComPointClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComSegmentClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;
    }

    public partial class ComVectorClass
    {
        public virtual extern event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public virtual extern event _IOnModifyEvent_OnModifyEventHandler OnModify;

        // The class's own get_/set_ methods can't stand for the properties of its default
        // interface in C#; these explicit implementations reach the same native members.
        extern EspritGeometryBase.geoElementType EspritGeometryBase.IComVector.Type { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern bool EspritGeometryBase.IComVector.EventsEnabled { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        /// <summary>
        /// X, Y and Z travel as plain doubles by value; no interface marshalling is involved.
        /// </summary>
        extern double EspritGeometryBase.IComVector.X { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        extern double EspritGeometryBase.IComVector.Y { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        extern double EspritGeometryBase.IComVector.Z { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
    }

    /// <summary>
    /// ClassInterface None means COM sees only _IOnModifyEvent on this object, which is the
    /// interface Advise hands to the source. FHidden keeps the type out of type-library browsers.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _IOnModifyEvent_SinkHelper : EspritGeometryBase._IOnModifyEvent
    {
        /// <summary>
        /// Set from the cookie that Advise returns; Unadvise needs this exact value to detach this
        /// sink and no other.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// The provider fills only one of the two delegate fields per helper, so a helper serves
        /// either OnBeforeModify or OnModify and never both.
        /// </summary>
        public _IOnModifyEvent_OnBeforeModifyEventHandler m_OnBeforeModifyDelegate;
        public _IOnModifyEvent_OnModifyEventHandler m_OnModifyDelegate;

        /// <summary>
        /// Internal, so helpers are created only inside this assembly, by the provider's add
        /// accessors.
        /// </summary>
        internal _IOnModifyEvent_SinkHelper()
        {
        }

        /// <summary>
        /// Called by the source object. The null check makes a helper created for OnModify ignore
        /// OnBeforeModify calls.
        /// </summary>
        public void OnBeforeModify()
        {
            if (m_OnBeforeModifyDelegate != null)
            {
                m_OnBeforeModifyDelegate();
            }
        }

        /// <summary>
        /// Mirrors OnBeforeModify. A helper created for OnBeforeModify has a null delegate here, so
        /// OnModify calls on it do nothing.
        /// </summary>
        public void OnModify()
        {
            if (m_OnModifyDelegate != null)
            {
                m_OnModifyDelegate();
            }
        }
    }

    /// <summary>
    /// Turns subscriptions to the modify events into Advise and Unadvise calls on the object's
    /// connection point for _IOnModifyEvent, one sink helper per subscribed handler.
    /// </summary>
    internal sealed class _IOnModifyEvent_EventProvider : _IOnModifyEvent_Event, ComPlane_Event, IDisposable
    {
        /// <summary>
        /// Helpers in the order they were advised. The list is null before the first Add and again
        /// after the last removal or a teardown.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means nothing is currently advised; Add uses that to decide whether to look the
        /// connection point up.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// The constructor cast throws InvalidCastException if the object is not a connection point
        /// container.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;

        public _IOnModifyEvent_EventProvider(object ConnectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer) ConnectionPointContainer;
        }

        /// <summary>
        /// Runs on the finalizer thread when Dispose was not called, so sinks left advised are
        /// still detached.
        /// </summary>
        ~_IOnModifyEvent_EventProvider()
        {
            RemoveAllEventSinks();
        }

        public event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify
        {
            add
            {
                // Each add creates a new helper. Adding the same handler twice advises two sinks,
                // so the handler then runs twice per event.
                Add(new _IOnModifyEvent_SinkHelper { m_OnBeforeModifyDelegate = value });
            }
            remove
            {
                // Each remove detaches at most one helper. A handler that was never added leaves
                // everything unchanged.
                Remove(value);
            }
        }

        public event _IOnModifyEvent_OnModifyEventHandler OnModify
        {
            add
            {
                Add(new _IOnModifyEvent_SinkHelper { m_OnModifyDelegate = value });
            }
            remove
            {
                Remove(value);
            }
        }

        public void Dispose()
        {
            RemoveAllEventSinks();
            // Called after teardown so the finalizer doesn't repeat it. A second Dispose finds the
            // connection point null and does nothing.
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Advises the helper, looking the connection point up on the first subscription.
        /// </summary>
        private void Add(_IOnModifyEvent_SinkHelper helper)
        {
            // Locking on this serializes Add with Remove and RemoveAllEventSinks, which take the
            // same lock.
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // The IID of the source interface. A failing HRESULT from FindConnectionPoint
                    // surfaces as an exception, which leaves both fields null.
                    Guid iid = typeof(EspritGeometryBase._IOnModifyEvent).GUID;
                    IConnectionPoint connectionPoint;
                    m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
                    m_ConnectionPoint = connectionPoint;
                    m_aEventSinkHelpers = new ArrayList();
                }
                int cookie;
                // If Advise throws, the helper is neither given a cookie nor listed, and finally
                // still releases the lock.
                m_ConnectionPoint.Advise(helper, out cookie);
                // The cookie is stored before the helper is listed, so any listed helper can
                // always be unadvised.
                helper.m_dwCookie = cookie;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unadvises the first helper that holds the handler; after the last one the connection
        /// point is released.
        /// </summary>
        private void Remove(Delegate handler)
        {
            Monitor.Enter(this);
            try
            {
                // Nothing is subscribed, either before the first Add or after the last removal, so
                // there is nothing to look through.
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                // The count is taken before any removal. The loop breaks right after RemoveAt, so
                // the shifted indices are never read.
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    _IOnModifyEvent_SinkHelper helper = (_IOnModifyEvent_SinkHelper) m_aEventSinkHelpers[index];
                    // Delegate equality compares target and method, so a newly built delegate for
                    // the same method on the same object matches the stored one.
                    if ((helper.m_OnBeforeModifyDelegate != null && helper.m_OnBeforeModifyDelegate.Equals(handler))
                        || (helper.m_OnModifyDelegate != null && helper.m_OnModifyDelegate.Equals(handler)))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // Count is the length before RemoveAt. With one helper, count is 1 and the
                        // list is now empty, so the point is released. With three, count is 3 and
                        // nothing is released.
                        if (count <= 1)
                        {
                            // Dropping the runtime wrapper's reference means the next Add looks
                            // the connection point up again and creates a fresh list.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Detaches every listed sink and releases the point. Any exception is caught so that the
        /// finalizer does not throw. If one is thrown partway, both fields keep their values.
        /// </summary>
        private void RemoveAllEventSinks()
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint != null)
                {
                    // The foreach can enumerate the list safely because nothing inside the loop
                    // changes it.
                    foreach (_IOnModifyEvent_SinkHelper helper in m_aEventSinkHelpers)
                    {
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            catch (Exception)
            {
            }
            finally
            {
                // Runs even after a caught exception, so the lock never stays held.
                Monitor.Exit(this);
            }
        }
    }
}
