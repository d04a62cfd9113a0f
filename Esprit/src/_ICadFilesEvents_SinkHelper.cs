#pragma warning disable 1591

using System.Runtime.InteropServices;


namespace Esprit
{
	/// <summary>
	/// This class assists with event handling by .NET code.
	/// </summary>
	/// <remarks>
	/// This class is called by the internal sink that actually
	/// gather events. This class delegates call back up the
	/// events for .NET code. 
	/// </remarks>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _ICadFilesEvents_SinkHelper : _ICadFilesEvents
	{
		/// <summary>
		/// Events whose field is null reach this sink and are ignored.
		/// </summary>
		public _ICadFilesEvents_BeforeRemoveEventHandler m_BeforeRemoveDelegate;
		public _ICadFilesEvents_AfterRemoveEventHandler m_AfterRemoveDelegate;
		public _ICadFilesEvents_BeforeUpdateEventHandler m_BeforeUpdateDelegate;
		public _ICadFilesEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;
		public _ICadFilesEvents_OnModifyEventHandler m_OnModifyDelegate;
		public _ICadFilesEvents_OnCreateEventHandler m_OnCreateDelegate;
		/// <summary>
		/// This is the advise cookie, kept so the sink can later be unadvised.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// Cancel is passed by ref, so any value the handler assigns goes back to the event source.
		/// With no handler, Cancel keeps the value it came in with.
		/// </summary>
		public void BeforeRemove(object pObject, ref bool Cancel)
		{
			if (m_BeforeRemoveDelegate != null)
			{
				m_BeforeRemoveDelegate(pObject, ref Cancel);
			}

		}
		public void AfterRemove()
		{
			if (m_AfterRemoveDelegate != null)
			{
				m_AfterRemoveDelegate();
			}

		}
		/// <summary>
		/// Cancel is passed through by ref in the same way as in BeforeRemove.
		/// </summary>
		public void BeforeUpdate(object pObject, ref bool Cancel)
		{
			if (m_BeforeUpdateDelegate != null)
			{
				m_BeforeUpdateDelegate(pObject, ref Cancel);
			}

		}
		public void AfterUpdate(object pObject)
		{
			if (m_AfterUpdateDelegate != null)
			{
				m_AfterUpdateDelegate(pObject);
			}

		}
		public void OnModify(object pObject)
		{
			if (m_OnModifyDelegate != null)
			{
				m_OnModifyDelegate(pObject);
			}

		}
		public void OnCreate(object pObject)
		{
			if (m_OnCreateDelegate != null)
			{
				m_OnCreateDelegate(pObject);
			}

		}

		/// <summary>
		/// Constructs the class.
		/// </summary>
		/// <remarks>
		/// Class can be constructed by the parent class only.
		/// </remarks>
		internal _ICadFilesEvents_SinkHelper()
		{
			m_dwCookie = 0;
			this.m_BeforeRemoveDelegate = null;
			this.m_AfterRemoveDelegate = null;
			this.m_BeforeUpdateDelegate = null;
			this.m_AfterUpdateDelegate = null;
			this.m_OnModifyDelegate = null;
			this.m_OnCreateDelegate = null;
		}
	}
}
