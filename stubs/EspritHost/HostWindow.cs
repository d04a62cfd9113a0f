// Stand-in for the CAM host program (part of stubs/EspritHost): its main window, with the menu bar,
// the toolbars, the project manager's tabs (the add-in's forms dock into them), the tree of the
// document's features, solids and operations beside them, where the graphics would be, and a
// status line.
// A click on a tree item picks it (Ctrl+click adds it to the group); a second click gives the tree
// the focus, where F2 renames the item and Esc ends a pick.
namespace EspritHost
{
    using System;
    using System.Drawing;
    using System.Linq;
    using System.Windows.Forms;

    public partial class HostWindow : Form
    {
        public readonly MenuStrip MenuBar = new MenuStrip();
        public readonly ToolStripMenuItem FileMenu = new ToolStripMenuItem("&File");
        public readonly ToolStripMenuItem Machining = new ToolStripMenuItem("&Machining");
        public readonly ToolStripPanel ToolBarPanel = new ToolStripPanel { Dock = DockStyle.Top };
        public readonly TabControl ProjectManager = new TabControl { Dock = DockStyle.Left, Width = 700 };
        public readonly TreeView Tree = new PickTree { Dock = DockStyle.Top, Height = 220, LabelEdit = true, HideSelection = false };
        public readonly ToolStripStatusLabel Status = new ToolStripStatusLabel("Ready");
        HostDocument document;
        Action<string> open;
        Action create;
        bool refreshing;

        public HostWindow()
        {
            Text = "Host stand-in";
            ClientSize = new Size(1200, 800);
            FileMenu.DropDownItems.Add("&New", null, (s, e) => { create(); Status.Text = "New document"; });
            FileMenu.DropDownItems.Add("&Open…", null, (s, e) => OpenFromDialog("Open", Open));
            FileMenu.DropDownItems.Add("&Merge…", null, (s, e) => OpenFromDialog("Merge", Merge));
            OnCreated();
            FileMenu.DropDownItems.Add("Run &Macro…", null, (s, e) => RunMacroFromDialog());
            FileMenu.DropDownItems.Add("E&xit", null, (s, e) => Close());
            MenuBar.Items.AddRange(new ToolStripItem[] { FileMenu, Machining });
            MainMenuStrip = MenuBar;
            Tree.Nodes.Add("Features");
            Tree.Nodes.Add("Solids");
            Tree.Nodes.Add("Operations");
            ((PickTree)Tree).PickPending = () => document.PickPending;
            ((PickTree)Tree).Picked += node =>
            {
                if (node.Tag is Esprit.GraphicObject item) document.Pick(item, (ModifierKeys & Keys.Control) != 0);
            };
            Tree.BeforeLabelEdit += (s, e) => e.CancelEdit = e.Node.Tag == null;
            Tree.AfterLabelEdit += (s, e) =>
            {
                if (e.Label != null) document.Rename(e.Node.Tag, e.Label);
            };
            Tree.KeyDown += (s, e) =>
            {
                if (e.KeyCode == Keys.Escape) document.AbortPick();
                if (e.KeyCode == Keys.F2) Tree.SelectedNode?.BeginEdit();
            };
            var statusLine = new StatusStrip();
            statusLine.Items.Add(Status);
            Controls.AddRange(new Control[] { Tree, ProjectManager, ToolBarPanel, MenuBar, statusLine });
        }

        /// <summary>The other parts' additions to the window (menu items, handlers), at its making.</summary>
        partial void OnCreated();

        /// <summary>Fills the "Operations" node of the tree with the document's operations.</summary>
        partial void ListOperations(TreeNode operations);

        /// <summary>
        /// Shows the document in the tree, refreshed once the changes in hand are done; open reads
        /// a part file into a new document and raises AfterDocumentOpen, create makes a new empty
        /// document (File › New).
        /// </summary>
        internal void Show(HostDocument document, Action<string> open = null, Action create = null)
        {
            this.document = document;
            this.open = open ?? this.open;
            this.create = create ?? this.create;
            document.Changed += () =>
            {
                if (this.document != document || refreshing) return;
                if (!IsHandleCreated) { RefreshTree(); return; }
                refreshing = true;
                BeginInvoke((Action)(() => { refreshing = false; RefreshTree(); }));
            };
            document.Prompt = text => Status.Text = text;
            RefreshTree();
        }

        internal HostDocument Document => document;

        /// <summary>
        /// Opens the part file (DXF or STL) as the document, as File › Open does.
        /// </summary>
        public void Open(string fileName)
        {
            open(fileName);
            Status.Text = "Opened " + fileName;
        }

        /// <summary>
        /// Reads the part file (DXF or STL) into the open document, beside what it holds, as
        /// File › Merge does.
        /// </summary>
        public void Merge(string fileName)
        {
            document.Read(fileName);
            Status.Text = "Merged " + fileName;
        }

        void OpenFromDialog(string title, Action<string> read)
        {
            using (var dialog = new OpenFileDialog { Title = title, Filter = "Part files (*.dxf;*.stl)|*.dxf;*.stl|All files (*.*)|*.*" })
            {
                if (dialog.ShowDialog(this) != DialogResult.OK) return;
                try
                {
                    read(dialog.FileName);
                }
                catch (Exception e)
                {
                    Status.Text = title + " failed: " + e.Message;
                    Console.Error.WriteLine(e);
                }
            }
        }

        /// <summary>
        /// The host's macro facility, set by the host: runs the connected add-in's macro of the
        /// name and says what ran or why not.
        /// </summary>
        public Func<string, string> RunMacro = name => "No add-in is connected";

        void RunMacroFromDialog()
        {
            string name = Microsoft.VisualBasic.Interaction.InputBox("Name of the add-in's macro to run:", "Run Macro");
            if (name != "") Status.Text = RunMacro(name);
        }

        /// <summary>
        /// Lists the feature chains, feature sets and free-form features, the solids and the
        /// operations (a list that hasn't changed is kept, so a pick or rename keeps its node);
        /// grouped items are highlighted.
        /// </summary>
        public void RefreshTree()
        {
            TreeNode[] lists = { new TreeNode(), new TreeNode(), new TreeNode() };
            foreach (Esprit.GraphicObject item in document.Objects)
            {
                if (View.Is<HostFeatureChain>(item)) lists[0].Nodes.Add(Node(((Esprit.FeatureChain)item).Name, item));
                else if (View.Is<HostFeatureSet>(item)) lists[0].Nodes.Add(Node(((Esprit.FeatureSet)item).Name, item));
                else if (View.Is<HostFreeFormFeature>(item)) lists[0].Nodes.Add(Node(((Esprit.FreeFormFeature)item).Name, item));
                else if (View.Is<HostSolid>(item)) lists[1].Nodes.Add(Node(((HostSolid)item).Name, item));
            }
            ListOperations(lists[2]);
            Tree.BeginUpdate();
            for (int i = 0; i < lists.Length; i++)
            {
                TreeNodeCollection shown = Tree.Nodes[i].Nodes;
                TreeNode[] wanted = lists[i].Nodes.Cast<TreeNode>().ToArray();
                if (wanted.Length == shown.Count && wanted.Select((n, k) => n.Tag == shown[k].Tag && n.Text == shown[k].Text).All(same => same)) continue;
                lists[i].Nodes.Clear();
                shown.Clear();
                shown.AddRange(wanted);
            }
            foreach (TreeNode node in Tree.Nodes.Cast<TreeNode>().SelectMany(n => n.Nodes.Cast<TreeNode>()))
            {
                bool grouped = node.Tag is Esprit.GraphicObject item && document.IsGrouped(item);
                node.BackColor = grouped ? Color.LightSkyBlue : Tree.BackColor;
            }
            Tree.ExpandAll();
            Tree.EndUpdate();
        }

        static TreeNode Node(string text, object item) => new TreeNode(text) { Tag = item };
    }

    /// <summary>
    /// The tree, whose click on an item picks it without taking the focus, as a click in the
    /// host's graphics does: a docked form's field keeps the focus while its pick is going on.
    /// A click on the selected item, with no pick going on, is the tree's own (it takes the focus).
    /// </summary>
    class PickTree : TreeView
    {
        const int LeftButtonDown = 0x201;

        public event Action<TreeNode> Picked;
        public Func<bool> PickPending = () => false;

        protected override void WndProc(ref Message m)
        {
            if (m.Msg == LeftButtonDown)
            {
                TreeNode node = GetNodeAt(new Point((short)(m.LParam.ToInt64() & 0xFFFF), (short)((m.LParam.ToInt64() >> 16) & 0xFFFF)));
                if (node?.Tag != null && (node != SelectedNode || PickPending()))
                {
                    SelectedNode = node;
                    Picked?.Invoke(node);
                    return;
                }
            }
            base.WndProc(ref m);
        }
    }
}
