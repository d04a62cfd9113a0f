/*
 * Receives NC code callbacks from COM and forwards each one to its delegate when one is set,
 * returning silently otherwise; m_dwCookie keeps the Advise cookie for a later Unadvise.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
namespace Esprit
{
	[TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
	public sealed class _INCCodeEvents_SinkHelper : _INCCodeEvents
	{
		public _INCCodeEvents_OnExecuteEventHandler m_OnExecuteDelegate;

		public _INCCodeEvents_OnCreateNCOutputEventHandler m_OnCreateNCOutputDelegate;

		public int m_dwCookie;

		public void OnExecute(string ncCode, string parameters, EspritConstants.espNCCodeType codeType)
		{
			if (this.m_OnExecuteDelegate != null)
			{
				this.m_OnExecuteDelegate(ncCode, parameters, codeType);
			}
		}

		/// <summary>
		/// The output array is passed by ref, so a handler can replace it and the replacement goes
		/// back to the COM caller.
		/// </summary>
		public void OnCreateNCOutput(ref Array output, string parameters, EspritConstants.espNCCodeType codeType)
		{
			if (this.m_OnCreateNCOutputDelegate != null)
			{
				this.m_OnCreateNCOutputDelegate(ref output, parameters, codeType);
			}
		}

		internal _INCCodeEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_OnExecuteDelegate = null;
			this.m_OnCreateNCOutputDelegate = null;
		}
	}
}
