/*
 * Delegate matching OnValueChanged, hidden from COM by ComVisible(false).
 */
using System.Runtime.InteropServices;

namespace EspritProperties
{
	[ComVisible(false)]
	public delegate void _IAttributeDataEvents_OnValueChangedEventHandler([In][MarshalAs(UnmanagedType.Interface)] CustomProperty pProperty);
}
