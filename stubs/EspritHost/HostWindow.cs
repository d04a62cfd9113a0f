// Stand-in for the CAM host program (part of stubs/EspritHost): its main window, with the menu bar,
// the toolbars, the project manager's tabs (the first shows the features and operations) and a
// status line. Nothing is drawn; the add-in's forms dock into the tabs.
namespace EspritHost
{
    using System.Drawing;
    using System.Windows.Forms;

    public partial class HostWindow : Form
    {
        public readonly MenuStrip MenuBar = new MenuStrip();
        public readonly ToolStripMenuItem Machining = new ToolStripMenuItem("&Machining");
        public readonly ToolStripPanel ToolBarPanel = new ToolStripPanel { Dock = DockStyle.Top };
        public readonly TabControl ProjectManager = new TabControl { Dock = DockStyle.Left, Width = 480 };
        public readonly TreeView Tree = new TreeView { Dock = DockStyle.Fill };
        public readonly ToolStripStatusLabel Status = new ToolStripStatusLabel("Ready");

        public HostWindow()
        {
            Text = "Host stand-in";
            ClientSize = new Size(1200, 800);
            var file = new ToolStripMenuItem("&File");
            file.DropDownItems.Add("E&xit", null, (s, e) => Close());
            MenuBar.Items.AddRange(new ToolStripItem[] { file, Machining });
            MainMenuStrip = MenuBar;
            Tree.Nodes.Add("Features");
            Tree.Nodes.Add("Operations");
            var page = new TabPage("Project");
            page.Controls.Add(Tree);
            ProjectManager.TabPages.Add(page);
            var statusLine = new StatusStrip();
            statusLine.Items.Add(Status);
            Controls.AddRange(new Control[] { ProjectManager, ToolBarPanel, MenuBar, statusLine });
        }
    }
}
