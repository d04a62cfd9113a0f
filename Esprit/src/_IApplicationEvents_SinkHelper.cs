/*
 * Receives calls made through the _IApplicationEvents interface and passes each one, with the same
 * arguments, to its own delegate field. Every method checks its field first, so an event whose
 * delegate is null does nothing instead of throwing NullReferenceException. The fields are public,
 * so the code that creates the helper sets the delegates and the cookie directly. The class keeps
 * no other state and takes no lock.
 */
namespace Esprit
{
    using System.Runtime.InteropServices;
    /// <summary>
    /// ClassInterfaceType.None stops a class interface from being generated, so COM callers reach
    /// this object only through _IApplicationEvents. FHidden marks the type as hidden in the type
    /// library.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IApplicationEvents_SinkHelper : _IApplicationEvents
    {
        /// <summary>
        /// Each delegate field serves exactly one method below. A field left null makes that method
        /// a no-op.
        /// </summary>
        public _IApplicationEvents_AfterCommandRunEventHandler m_AfterCommandRunDelegate;
        public _IApplicationEvents_AfterDocumentCloseEventHandler m_AfterDocumentCloseDelegate;
        public _IApplicationEvents_AfterDocumentOpenEventHandler m_AfterDocumentOpenDelegate;
        public _IApplicationEvents_AfterNewDocumentOpenEventHandler m_AfterNewDocumentOpenDelegate;
        public _IApplicationEvents_AfterTemplateOpenEventHandler m_AfterTemplateOpenDelegate;
        public _IApplicationEvents_AfterToolBarResetEventHandler m_AfterToolBarResetDelegate;
        public _IApplicationEvents_BeforeCommandRunEventHandler m_BeforeCommandRunDelegate;
        public _IApplicationEvents_BeforeHelpDisplayedEventHandler m_BeforeHelpDisplayedDelegate;
        public _IApplicationEvents_BeforePromptDisplayedEventHandler m_BeforePromptDisplayedDelegate;
        public _IApplicationEvents_BeforeQuitEventHandler m_BeforeQuitDelegate;
        public _IApplicationEvents_BeforeToolTipDisplayedEventHandler m_BeforeToolTipDisplayedDelegate;
        /// <summary>
        /// Integer slot for a connection cookie. The constructor sets it to 0, and no method in
        /// this class reads or changes it.
        /// </summary>
        public int m_dwCookie;
        public _IApplicationEvents_OnErrorEventHandler m_OnErrorDelegate;
        public _IApplicationEvents_OnMessageBoxEventHandler m_OnMessageBoxDelegate;

        /// <summary>
        /// Internal, so only code in this assembly can create a helper. Every field starts as 0 or
        /// null, and each event is ignored until a delegate is assigned.
        /// </summary>
        internal _IApplicationEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_AfterCommandRunDelegate = null;
            this.m_BeforeQuitDelegate = null;
            this.m_BeforeCommandRunDelegate = null;
            this.m_AfterDocumentOpenDelegate = null;
            this.m_AfterNewDocumentOpenDelegate = null;
            this.m_AfterTemplateOpenDelegate = null;
            this.m_AfterDocumentCloseDelegate = null;
            this.m_OnErrorDelegate = null;
            this.m_OnMessageBoxDelegate = null;
            this.m_BeforePromptDisplayedDelegate = null;
            this.m_BeforeHelpDisplayedDelegate = null;
            this.m_BeforeToolTipDisplayedDelegate = null;
            this.m_AfterToolBarResetDelegate = null;
        }

        /// <summary>
        /// Both integers are forwarded unchanged. Their meaning is set by the caller.
        /// </summary>
        public void AfterCommandRun(int a, int b)
        {
            if (this.m_AfterCommandRunDelegate != null)
            {
                this.m_AfterCommandRunDelegate(a, b);
            }
        }

        public void AfterDocumentClose()
        {
            if (this.m_AfterDocumentCloseDelegate != null)
            {
                this.m_AfterDocumentCloseDelegate();
            }
        }

        public void AfterDocumentOpen(string a)
        {
            if (this.m_AfterDocumentOpenDelegate != null)
            {
                this.m_AfterDocumentOpenDelegate(a);
            }
        }

        public void AfterNewDocumentOpen()
        {
            if (this.m_AfterNewDocumentOpenDelegate != null)
            {
                this.m_AfterNewDocumentOpenDelegate();
            }
        }

        public void AfterTemplateOpen(string a)
        {
            if (this.m_AfterTemplateOpenDelegate != null)
            {
                this.m_AfterTemplateOpenDelegate(a);
            }
        }

        /// <summary>
        /// a is passed into the delegate by ref, so a string the handler assigns goes back to the
        /// caller of this method. With no handler, a comes back as it was received.
        /// </summary>
        public void AfterToolBarReset(ref string a)
        {
            if (this.m_AfterToolBarResetDelegate != null)
            {
                this.m_AfterToolBarResetDelegate(ref a);
            }
        }

        /// <summary>
        /// c is forwarded by ref. If the handler changes it, for example from false to true, the
        /// caller sees the new value after this returns.
        /// </summary>
        public void BeforeCommandRun(int a, int b, ref bool c)
        {
            if (this.m_BeforeCommandRunDelegate != null)
            {
                this.m_BeforeCommandRunDelegate(a, b, ref c);
            }
        }

        public void BeforeHelpDisplayed(int a, ref string b)
        {
            if (this.m_BeforeHelpDisplayedDelegate != null)
            {
                this.m_BeforeHelpDisplayedDelegate(a, ref b);
            }
        }

        public void BeforePromptDisplayed(int a, int b, ref string c)
        {
            if (this.m_BeforePromptDisplayedDelegate != null)
            {
                this.m_BeforePromptDisplayedDelegate(a, b, ref c);
            }
        }

        public void BeforeQuit()
        {
            if (this.m_BeforeQuitDelegate != null)
            {
                this.m_BeforeQuitDelegate();
            }
        }

        public void BeforeToolTipDisplayed(int a, ref string b)
        {
            if (this.m_BeforeToolTipDisplayedDelegate != null)
            {
                this.m_BeforeToolTipDisplayedDelegate(a, ref b);
            }
        }

        /// <summary>
        /// b goes to the handler by value, so only a change to c reaches the caller.
        /// </summary>
        public void OnError(int a, string b, ref bool c)
        {
            if (this.m_OnErrorDelegate != null)
            {
                this.m_OnErrorDelegate(a, b, ref c);
            }
        }

        public void OnMessageBox(string a, ref bool b)
        {
            if (this.m_OnMessageBoxDelegate != null)
            {
                this.m_OnMessageBoxDelegate(a, ref b);
            }
        }
    }
}
