// Stand-in for the CAM host program (part of stubs/EspritHost): its Application and AddIn objects,
// overriding only the members the add-in calls.
namespace EspritHost
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Windows.Forms;

    class HostApplication : Esprit.ApplicationClass
    {
        readonly HostAddIn addIn;
        readonly HostMenus menus;
        readonly HostToolBars toolBars;
        readonly HostProjectManager projectManager;
        readonly string tempDir;
        readonly ToolStripStatusLabel status;
        HostDocument document;

        public HostApplication(HostWindow window, string tempDir)
        {
            this.tempDir = tempDir;
            status = window.Status;
            Directory.CreateDirectory(Path.Combine(tempDir, "USER"));
            addIn = new HostAddIn(window.Status);
            menus = new HostMenus(window.MenuBar, addIn);
            toolBars = new HostToolBars(window.ToolBarPanel, addIn);
            projectManager = new HostProjectManager(window.ProjectManager);
            document = new HostDocument(this);
            window.Show(document, fileName =>
            {
                AfterDocumentClose?.Invoke();
                window.Show(document = new HostDocument(this));
                document.Read(fileName);
                AfterDocumentOpen?.Invoke(fileName);
            }, () =>
            {
                AfterDocumentClose?.Invoke();
                window.Show(document = new HostDocument(this));
                AfterTemplateOpen?.Invoke("");
                AfterNewDocumentOpen?.Invoke();
            });
        }

        /// <summary>
        /// The host quits: BeforeQuit, then the document closes.
        /// </summary>
        internal void Quit()
        {
            BeforeQuit?.Invoke();
            AfterDocumentClose?.Invoke();
        }

        public override Esprit.Document Document => document;
        public override object AddIn => addIn;
        public override object Menus => menus;
        public override Esprit.ToolBars ToolBars => toolBars;
        public override Esprit.ProjectManager ProjectManager => projectManager;
        public override string TempDir => tempDir;

        /// <summary>
        /// A host command the add-in runs (Cut All, the cutting simulation): there is no simulation
        /// here, so the command only names itself on the status line.
        /// </summary>
        public override void RunCommand(object Command) => status.Text = "Host command " + Command + ": no simulation in the stand-in";

        // The events the add-in handles: its WithEvents subscribe to them as it connects. The
        // document open replaces the document, File › New replaces it by an empty one made from
        // the template (there is no template file here, so its name is empty).
        public override event Esprit._IApplicationEvents_AfterDocumentOpenEventHandler AfterDocumentOpen;
        public override event Esprit._IApplicationEvents_AfterNewDocumentOpenEventHandler AfterNewDocumentOpen;
        public override event Esprit._IApplicationEvents_AfterTemplateOpenEventHandler AfterTemplateOpen;
        public override event Esprit._IApplicationEvents_AfterDocumentCloseEventHandler AfterDocumentClose;
        public override event Esprit._IApplicationEvents_BeforeQuitEventHandler BeforeQuit;
    }

    /// <summary>
    /// The add-ins' command table: AddCommand gives each (cookie, user id) a command id of the host,
    /// and Run raises OnCommand(cookie, user id) when the menu item or button with that id is picked,
    /// naming the command on the status line.
    /// </summary>
    class HostAddIn : EspritCommands.AddInClass
    {
        readonly List<KeyValuePair<int, int>> commands = new List<KeyValuePair<int, int>>();
        readonly List<string> names = new List<string>();
        readonly ToolStripStatusLabel status;
        int cookies;

        public HostAddIn(ToolStripStatusLabel status) => this.status = status;

        public override int GetCookie() => ++cookies;

        public override int AddCommand(int Cookie, int UserId, string UserName)
        {
            commands.Add(new KeyValuePair<int, int>(Cookie, UserId));
            names.Add(UserName);
            return commands.Count;
        }

        public void Run(int commandId)
        {
            KeyValuePair<int, int> command = commands[commandId - 1];
            status.Text = names[commandId - 1];
            OnCommand?.Invoke(command.Key, command.Value);
        }

        public override event EspritCommands._IAddInEvents_OnCommandEventHandler OnCommand;
    }
}
