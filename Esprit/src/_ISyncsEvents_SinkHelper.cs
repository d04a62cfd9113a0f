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
	public sealed class _ISyncsEvents_SinkHelper : _ISyncsEvents
	{
		/// <summary>
		/// The provider sets one of these fields per sink and leaves the others null. Events whose
		/// field is null reach this sink and are ignored.
		/// </summary>
		public _ISyncsEvents_OnReorderEventHandler m_OnReorderDelegate;
		public _ISyncsEvents_OnCreateEventHandler m_OnCreateDelegate;
		public _ISyncsEvents_OnDeleteEventHandler m_OnDeleteDelegate;
		public _ISyncsEvents_OnModifyEventHandler m_OnModifyDelegate;
		/// <summary>
		/// This is the advise cookie, kept so the provider can Unadvise this sink when its handler
		/// is removed.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		///  Function invoked. 
		/// </summary>
		public void OnReorder()
		{
			if (m_OnReorderDelegate != null)
			{
				m_OnReorderDelegate();
			}

		}
		public void OnCreate(object pObject)
		{
			if (m_OnCreateDelegate != null)
			{
				m_OnCreateDelegate(pObject);
			}

		}
		public void OnDelete(object pObject)
		{
			if (m_OnDeleteDelegate != null)
			{
				m_OnDeleteDelegate(pObject);
			}

		}
		public void OnModify(object pObject)
		{
			if (m_OnModifyDelegate != null)
			{
				m_OnModifyDelegate(pObject);
			}

		}

		/// <summary>
		/// Constructs the class.
		/// </summary>
		/// <remarks>
		/// Class can be constructed by the parent class only.
		/// </remarks>
		internal _ISyncsEvents_SinkHelper()
		{
			m_dwCookie = 0;
			this.m_OnReorderDelegate = null;
			this.m_OnCreateDelegate = null;
			this.m_OnDeleteDelegate = null;
			this.m_OnModifyDelegate = null;
		}
	}
}
