/*
 * Receives callbacks from a COM event source and passes each one on to the .NET delegate stored in
 * the matching public field. When that field is null the call does nothing. Methods with a ref
 * bool parameter pass it through by reference, so a value the handler sets reaches the COM caller.
 * The m_dwCookie field stores the connection cookie for whoever registers the helper.
 */
using System.Runtime.InteropServices;

namespace Esprit
{
	/// <summary>
	/// With ClassInterfaceType.None, COM sees only the implemented _IOperationEvents interface, and
	/// FHidden hides the type from type library browsers.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _IOperationEvents_SinkHelper : _IOperationEvents
	{
		/// <summary>
		/// The fields are public so that the creating code can assign the delegate it wants called.
		/// Any field left null makes its callback a no-op.
		/// </summary>
		public _IOperationEvents_OnReorderEventHandler m_OnReorderDelegate;
		public _IOperationEvents_BeforeRebuildEventHandler m_BeforeRebuildDelegate;
		public _IOperationEvents_AfterRebuildEventHandler m_AfterRebuildDelegate;
		public _IOperationEvents_RebuildEventHandler m_RebuildDelegate;
		public _IOperationEvents_BeforeReorderEventHandler m_BeforeReorderDelegate;
		public _IOperationEvents_AfterReorderEventHandler m_AfterReorderDelegate;
		public _IOperationEvents_ProcessRulesEventHandler m_ProcessRulesDelegate;
		public _IOperationEvents_OnToolPathChangedEventHandler m_OnToolPathChangedDelegate;
		public _IOperationEvents_BeforeClfileOutputEventHandler m_BeforeClfileOutputDelegate;
		public _IOperationEvents_AfterClfileOutputEventHandler m_AfterClfileOutputDelegate;
		public int m_dwCookie;
		public void OnReorder()
		{
			if (null != this.m_OnReorderDelegate)
			{
				this.m_OnReorderDelegate();
				return;
			}
			return;
		}
		public void BeforeRebuild(object a)
		{
			if (null != this.m_BeforeRebuildDelegate)
			{
				this.m_BeforeRebuildDelegate(a);
				return;
			}
			return;
		}
		public void AfterRebuild(object a)
		{
			if (null != this.m_AfterRebuildDelegate)
			{
				this.m_AfterRebuildDelegate(a);
				return;
			}
			return;
		}
		/// <summary>
		/// Because b is passed by reference, the handler can change it and the COM caller sees the
		/// new value. If no delegate is set, b is returned unchanged.
		/// </summary>
		public void Rebuild(object a, ref bool b)
		{
			if (null != this.m_RebuildDelegate)
			{
				this.m_RebuildDelegate(a, ref b);
				return;
			}
			return;
		}
		public void BeforeReorder()
		{

			if (null != this.m_BeforeReorderDelegate)
			{
				this.m_BeforeReorderDelegate();
				return;
			}
			return;
		}
		public void AfterReorder()
		{

			if (null != this.m_AfterReorderDelegate)
			{
				this.m_AfterReorderDelegate();
				return;
			}
			return;
		}
		public void ProcessRules(object a)
		{

			if (null != this.m_ProcessRulesDelegate)
			{
				this.m_ProcessRulesDelegate(a);
				return;
			}
			return;
		}
		/// <summary>
		/// Like Rebuild, any change the handler makes to b goes back to the COM caller. With no
		/// delegate set, b is left untouched.
		/// </summary>
		public void OnToolPathChanged(object a, ref bool b)
		{
			if (null != this.m_OnToolPathChangedDelegate)
			{
				this.m_OnToolPathChangedDelegate(a, ref b);
				return;
			}
			return;
		}
		public void BeforeClfileOutput(object a)
		{
			if (null != this.m_BeforeClfileOutputDelegate)
			{
				this.m_BeforeClfileOutputDelegate(a);
				return;
			}
			return;
		}
		public void AfterClfileOutput(object a)
		{
			if (null != this.m_AfterClfileOutputDelegate)
			{
				this.m_AfterClfileOutputDelegate(a);
				return;
			}
			return;
		}
		/// <summary>
		/// The constructor is internal, so only this assembly can create helpers even though the
		/// class is public. These assignments repeat the default values that the fields already
		/// have.
		/// </summary>
		internal _IOperationEvents_SinkHelper()
		{

			this.m_dwCookie = 0;
			this.m_OnReorderDelegate = null;
			this.m_BeforeRebuildDelegate = null;
			this.m_AfterRebuildDelegate = null;
			this.m_RebuildDelegate = null;
			this.m_BeforeReorderDelegate = null;
			this.m_AfterReorderDelegate = null;
			this.m_ProcessRulesDelegate = null;
			this.m_OnToolPathChangedDelegate = null;
			this.m_BeforeClfileOutputDelegate = null;
			this.m_AfterClfileOutputDelegate = null;
		}
	}
}
