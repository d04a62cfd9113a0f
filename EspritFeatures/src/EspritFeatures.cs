/*
 * Wraps geometry COM classes for .NET and turns .NET event subscriptions into COM connection-point
 * callbacks. When a handler is added to OnBeforeModify or OnModify, the provider finds the
 * connection point on its container if it has none yet. It then creates one sink helper per
 * handler, advises it, and keeps it in a list guarded by a lock on the provider. The COM source
 * calls back into the helper, which invokes its stored delegate. Removing the last handler of
 * either kind unadvises and releases the connection point, so the next add starts again from Init.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;
using System.Security.Permissions;
using System.Collections.Generic;
using System.Threading;
namespace EspritFeatures
{
	/// <summary>
	/// Object handed to IConnectionPoint.Advise; the COM source calls OnBeforeModify and OnModify
	/// on it, but each instance is given only one of the two delegates, so the other callback does
	/// nothing.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
	public sealed class _IOnModifyEvent_SinkHelper : EspritGeometryBase._IOnModifyEvent
	{
		/// <summary>
		/// Stays zero until Advise returns a cookie; the remove accessors pass it to Unadvise.
		/// </summary>
		public int m_dwCookie; //the cookie, is used for unadvising

		/// <summary>
		/// Set only by the OnBeforeModify add accessor; the matching remove accessor compares
		/// handlers against it with Equals.
		/// </summary>
		public _IOnModifyEvent_OnBeforeModifyEventHandler m_OnBeforeModifyDelegate;

		public _IOnModifyEvent_OnModifyEventHandler m_OnModifyDelegate;


		/// <summary>
		/// The null check lets a helper registered for OnModify ignore this callback.
		/// </summary>
		public void OnBeforeModify()
		{
			if (m_OnBeforeModifyDelegate != null)
			{
				m_OnBeforeModifyDelegate.Invoke();
			}
		}

		/// <summary>
		/// Mirror of OnBeforeModify: helpers created for OnBeforeModify leave this delegate null
		/// and skip the call.
		/// </summary>
		public void OnModify()
		{
			if (m_OnModifyDelegate != null)
			{
				m_OnModifyDelegate.Invoke();
			}
		}

		/// <summary>
		/// Internal, so only code in this assembly creates helpers; the fields are filled in by the
		/// add accessors after Advise returns.
		/// </summary>
		internal _IOnModifyEvent_SinkHelper()
		{
			m_dwCookie = 0;
			m_OnBeforeModifyDelegate = null;
			m_OnModifyDelegate = null;
		}
	}

	internal sealed partial class _IOnModifyEvent_EventProvider : _IOnModifyEvent_Event, IDisposable
	{
		/// <summary>
		/// One helper per added handler, in add order; null before the first Init and again after
		/// the last handler is removed.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null until the first add, and the add accessors use that null to decide whether Init
		/// must run.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Set once by the constructor and reused by every Init, including after a full cleanup.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;

		private void Init()
		{
			IConnectionPoint tempConnectionPoint = null;
			// Interface ID of the outgoing event interface, given as raw bytes;
			// FindConnectionPoint looks it up on the container.
			Guid tempMyGUID = new Guid(new byte[] { 31, 210, 22, 146, 233, 211, 161, 69, 178, 107, 30, 227, 1, 210, 143, 131 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tempMyGUID, out tempConnectionPoint);
			m_ConnectionPoint = (IConnectionPoint)tempConnectionPoint;
			// A fresh list on each Init, since the remove accessors set it to null when the last
			// handler leaves.
			m_aEventSinkHelpers = new ArrayList();
		}

		public event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify
		{
		add
		{
			// Locks on the provider itself so concurrent add and remove calls see the list and
			// connection point change together.
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_IOnModifyEvent_SinkHelper tempSinkHelper = new _IOnModifyEvent_SinkHelper();
				int tempCookie = 0;
				// If Advise throws, the helper never reaches the list, and the finally block still
				// releases the lock.
				m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
				tempSinkHelper.m_dwCookie = tempCookie;
				tempSinkHelper.m_OnBeforeModifyDelegate = value;

				m_aEventSinkHelpers.Add(tempSinkHelper);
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
				int tempIndex, tempCount;
				_IOnModifyEvent_SinkHelper tempSinkHelper = null;
				if (m_aEventSinkHelpers != null)
				{
					tempCount = m_aEventSinkHelpers.Count;
					for (tempIndex = 0; tempIndex < tempCount; tempIndex++)
					{
						tempSinkHelper = (_IOnModifyEvent_SinkHelper)m_aEventSinkHelpers[tempIndex];
						// Only the first helper whose delegate equals value is removed, so a
						// handler added twice needs two removes; helpers for OnModify have null
						// here and are passed over.
						if (tempSinkHelper.m_OnBeforeModifyDelegate != null && tempSinkHelper.m_OnBeforeModifyDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(tempIndex);

							// Unadvise with the stored cookie stops the COM source from calling
							// this helper.
							m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);

							//if it was the last one, we clean up
							if (tempCount <= 1)
							{
								// tempCount was read before RemoveAt, so a value of 1 means the
								// list is now empty: with one handler registered, tempCount is 1,
								// the helper is removed, the connection point is released and both
								// fields become null, so the next add runs Init again.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// The break is required because the list just shrank while the loop
							// bound still holds the old count.
							break;
						}
					} // end of for
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// Same lifecycle as OnBeforeModify, sharing one connection point and one helper list; only
		/// the delegate field set on the helper differs.
		/// </summary>
		public event _IOnModifyEvent_OnModifyEventHandler OnModify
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
				_IOnModifyEvent_SinkHelper tempSinkHelper = new _IOnModifyEvent_SinkHelper();
				int tempCookie = 0;
				m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
				tempSinkHelper.m_dwCookie = tempCookie;
				tempSinkHelper.m_OnModifyDelegate = value;

				m_aEventSinkHelpers.Add(tempSinkHelper);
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
				int tempIndex, tempCount;
				_IOnModifyEvent_SinkHelper tempSinkHelper = null;
				if (m_aEventSinkHelpers != null)
				{
					tempCount = m_aEventSinkHelpers.Count;
					for (tempIndex = 0; tempIndex < tempCount; tempIndex++)
					{
						tempSinkHelper = (_IOnModifyEvent_SinkHelper)m_aEventSinkHelpers[tempIndex];
						if (tempSinkHelper.m_OnModifyDelegate != null && tempSinkHelper.m_OnModifyDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(tempIndex);

							m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);

							//if it was the last one, we clean up
							if (tempCount <= 1)
							{
								// tempCount counts helpers of both events, so the connection point
								// is released only when no handler of either kind remains.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					} // end of for
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		}

		/// <summary>
		/// The cast happens here, so an object that does not implement IConnectionPointContainer
		/// fails with InvalidCastException at construction rather than at the first subscription.
		/// </summary>
		public _IOnModifyEvent_EventProvider(object ConnectionPointContainer)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)ConnectionPointContainer;
		}

		/// <summary>
		/// RemoveAllEventSinks runs before GC.SuppressFinalize, so finalization is suppressed only
		/// once that call has returned.
		/// </summary>
		public void Dispose()
		{
			RemoveAllEventSinks();
			GC.SuppressFinalize(this);
		}
	}

	[ComImport, ClassInterface(ClassInterfaceType.None), Guid("CD569320-CB9C-46D1-AAE8-C2C6F1562676"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfacesAttribute("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0, Culture=neutral, PublicKeyToken=null\0\0")]
	public partial class ComBridgeClass : IComBridge, ComBridge, _IOnModifyEvent_Event, EspritConstants.IClone, EspritGeometryBase.IManipulation, IPersistStream
	{
		/// <summary>
		/// Every member of this ComImport class is extern with InternalCall, so calls go to the COM
		/// object; these two are non-browsable and reached through fixed DispIds.
		/// </summary>
		[DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		public virtual extern void SetBeforeModify();

		[DispId(0x60020005), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		public virtual extern void SetModified();

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object Clone();

		/// <summary>
		/// Explicit IManipulation.Clone next to the public Clone from IClone, so each interface has
		/// its own slot.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern object EspritGeometryBase.IManipulation.Clone();

		/// <summary>
		/// The transform methods return their result as an IDispatch object typed here only as
		/// object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ManipulateByMatrix([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object SymmetryByPoint([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Point, [In] bool Copy);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object SymmetryByLine([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] bool Copy);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object Mirror([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object ProjectZ([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ProjectW([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object Rotate([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] double Angle, [In] bool fCopy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Translate([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector Vector, [In] bool Copy);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object Scale([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double Factor, [In] bool Copy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ScaleXYZ([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double FactorX, [In] double FactorY, [In] double FactorZ);

		/// <summary>
		/// IPersistStream members: Load and Save move the object's state through a COM IStream, and
		/// GetSizeMax reports the size bound for Save.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
	}

	[ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("D4B5CF4B-116B-400C-8ABF-C997C4F33D3E"), ComSourceInterfacesAttribute("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0, Culture=neutral, PublicKeyToken=null\0\0")]
	public partial class ComBridgesClass : IComBridges, ComBridges, _IOnModifyEvent_Event, EspritConstants.IClone, EspritGeometryBase.IManipulation, IPersistStream, IEnumerable
	{
		/// <summary>
		/// DispId -4 is the standard DISPID_NEWENUM, and the custom marshaler turns the COM
		/// enumerator into an IEnumerator, so foreach can walk the collection.
		/// </summary>
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
		public virtual extern IEnumerator GetEnumerator();

		/// <summary>
		/// Add, Remove, RemoveAll and Insert are dispatched through DispIds 2 to 5 and change the
		/// collection on the COM side.
		/// </summary>
		[DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] ComBridge Item);

		[DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Remove([In] int Index);

		[DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveAll();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
		public virtual extern void Insert([In] int InsertBeforeIndex, [In, MarshalAs(UnmanagedType.Interface)] ComBridge pIBridge);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object Clone();

		/// <summary>
		/// Explicit IManipulation.Clone, separate from the public Clone that serves IClone.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern object EspritGeometryBase.IManipulation.Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object ManipulateByMatrix([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object SymmetryByPoint([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Point, [In] bool Copy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object SymmetryByLine([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] bool Copy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Mirror([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object ProjectZ([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object ProjectW([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Rotate([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] double Angle, [In] bool fCopy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Translate([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector Vector, [In] bool Copy);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object Scale([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double Factor, [In] bool Copy);

		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object ScaleXYZ([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double FactorX, [In] double FactorY, [In] double FactorZ);

		/// <summary>
		/// Same IPersistStream contract as the single-item class, applied to the whole collection.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
	}
}
