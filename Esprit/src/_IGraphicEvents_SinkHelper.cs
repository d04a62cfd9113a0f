/*
 * Receives graphic event callbacks from a COM connection point and forwards each one to its
 * matching delegate. An event provider sets exactly one delegate, plus the cookie from Advise, on
 * each helper it creates. On any given helper, three of the four callbacks therefore find a null
 * delegate and return without doing anything.
 */
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
namespace Esprit
{
	[TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
	public sealed class _IGraphicEvents_SinkHelper : _IGraphicEvents
	{
		public _IGraphicEvents_OnCreateEventHandler m_OnCreateDelegate;

		public _IGraphicEvents_OnModifyEventHandler m_OnModifyDelegate;

		public _IGraphicEvents_OnDeleteEventHandler m_OnDeleteDelegate;

		public _IGraphicEvents_OnFiredProgrammableEventEventHandler m_OnFiredProgrammableEventDelegate;

		/// <summary>
		/// This is the cookie returned by Advise; the provider passes it to Unadvise when it
		/// removes this helper.
		/// </summary>
		public int m_dwCookie;

		public void OnCreate(object graphicObject)
		{
			if (this.m_OnCreateDelegate != null)
			{
				this.m_OnCreateDelegate(graphicObject);
			}
		}

		public void OnModify(object graphicObject)
		{
			if (this.m_OnModifyDelegate != null)
			{
				this.m_OnModifyDelegate(graphicObject);
			}
		}

		public void OnDelete(object graphicObject)
		{
			if (this.m_OnDeleteDelegate != null)
			{
				this.m_OnDeleteDelegate(graphicObject);
			}
		}

		public void OnFiredProgrammableEvent(object graphicObject)
		{
			if (this.m_OnFiredProgrammableEventDelegate != null)
			{
				this.m_OnFiredProgrammableEventDelegate(graphicObject);
			}
		}

		internal _IGraphicEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_OnCreateDelegate = null;
			this.m_OnModifyDelegate = null;
			this.m_OnDeleteDelegate = null;
			this.m_OnFiredProgrammableEventDelegate = null;
		}
	}
}
