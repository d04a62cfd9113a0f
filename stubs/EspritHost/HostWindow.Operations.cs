// Stand-in for the CAM host program (part of stubs/EspritHost): the window's part for operations.
// File › Open Tool Table fills the document's tools; the tree's Operations node lists the
// operations (a double-click asks the add-in to edit one); File › Rebuild recalculates the grouped
// operations, or those that need it; the view draws the feature chains and the operations' tool
// paths from above.
namespace EspritHost
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Linq;
    using System.Windows.Forms;
    using EspritConstants;

    public partial class HostWindow
    {
        readonly ToolPathView view = new ToolPathView { Dock = DockStyle.Fill, BackColor = Color.White };

        partial void OnCreated()
        {
            FileMenu.DropDownItems.Add("Open &Tool Table…", null, (s, e) => OpenToolTable());
            FileMenu.DropDownItems.Add(new ToolStripMenuItem("&Rebuild", null, (s, e) => Rebuild(), Keys.F5));
            FileMenu.DropDownItems.Add(new ToolStripSeparator());
            Controls.Add(view);
            Tree.NodeMouseDoubleClick += (s, e) =>
            {
                if (e.Node.Tag is HostOperation operation) Edit(operation);
            };
        }

        void OpenToolTable()
        {
            using (var dialog = new OpenFileDialog { Title = "Open Tool Table", Filter = "Tool tables (*.txt)|*.txt|All files (*.*)|*.*" })
            {
                if (dialog.ShowDialog(this) != DialogResult.OK) return;
                try
                {
                    document.HostTools.LoadTools(dialog.FileName);
                    Status.Text = document.HostTools.List.Count + " tools from " + dialog.FileName;
                }
                catch (Exception e)
                {
                    MessageBox.Show(this, e.Message, "Open Tool Table", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        /// <summary>
        /// Each operation's name, its tool-path item count and whether it needs a rebuild; the
        /// view draws them.
        /// </summary>
        partial void ListOperations(TreeNode operations)
        {
            foreach (HostOperation operation in document.HostOperations.List)
                operations.Nodes.Add(Node(operation.Name + "  (" + operation.ToolPath.Count + " tool-path items" + (operation.NeedsRebuild ? ", needs rebuild)" : ")"), operation));
            view.Document = document;
            view.Invalidate();
        }

        /// <summary>
        /// A double-click: the operation becomes the group and the add-in is asked to edit its
        /// technology.
        /// </summary>
        void Edit(HostOperation operation)
        {
            document.Group.Clear();
            document.Group.Add(operation);
            if (!document.HostTechnologyUtility.Edit(operation.Technology))
                Status.Text = "No add-in edits " + operation.Name;
        }

        /// <summary>
        /// Rebuilds the grouped operations, or else those that need it: before each, OnBeforeRebuild;
        /// then, if the operation is still in the document (a handler may have replaced it),
        /// OnBeforeCalculation.
        /// </summary>
        void Rebuild()
        {
            List<HostOperation> operations = document.HostOperations.List.Where(o => document.IsGrouped(o)).ToList();
            if (operations.Count == 0) operations = document.HostOperations.List.Where(o => o.NeedsRebuild || o.NeedsPartialRebuild).ToList();
            foreach (HostOperation operation in operations)
            {
                document.HostTechnologyUtility.BeforeRebuild(operation.Technology);
                if (document.HostOperations.List.Contains(operation)) document.HostTechnologyUtility.BeforeCalculation(operation);
            }
            Status.Text = operations.Count + " operations rebuilt";
        }
    }

    /// <summary>
    /// The feature chains (black) and the operations' tool paths seen from above, fitted to the
    /// panel: feed moves solid, rapids dashed; the grouped operations' in blue, the others grey
    /// (all blue when none is grouped).
    /// </summary>
    class ToolPathView : Panel
    {
        public ToolPathView() => DoubleBuffered = true;

        internal HostDocument Document;

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (Document == null) return;
            var paths = Document.HostOperations.List.Select(o => (Operation: o, Path: (HostToolPath)o.ToolPath)).ToList();
            var chains = View.Of<HostFeatureChain>(Document).Select(c => c.Outline()).Where(o => o.Count > 1).ToList();
            var all = paths.SelectMany(p => p.Path.Points.SelectMany(points => points)).Concat(chains.SelectMany(c => c)).ToList();
            if (all.Count == 0) return;
            double minX = all.Min(p => p[0]), maxX = all.Max(p => p[0]), minY = all.Min(p => p[1]), maxY = all.Max(p => p[1]);
            double scale = Math.Min((Width - 40) / Math.Max(maxX - minX, 1e-9), (Height - 40) / Math.Max(maxY - minY, 1e-9));
            double left = (Width - (maxX - minX) * scale) / 2, bottom = (Height + (maxY - minY) * scale) / 2;
            PointF At(double[] p) => new PointF((float)(left + (p[0] - minX) * scale), (float)(bottom - (p[1] - minY) * scale));
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias;
            using (var edge = new Pen(Color.Black, 2f))
                foreach (List<double[]> chain in chains) e.Graphics.DrawLines(edge, chain.Select(At).ToArray());
            bool anyGrouped = paths.Any(p => Document.IsGrouped(p.Operation));
            foreach (var (operation, path) in paths.OrderBy(p => Document.IsGrouped(p.Operation)))
            {
                Color color = !anyGrouped || Document.IsGrouped(operation) ? Color.RoyalBlue : Color.Silver;
                using (var feed = new Pen(color, 1.5f))
                using (var rapid = new Pen(color, 1f) { DashStyle = DashStyle.Dash })
                    for (int i = 0; i < path.Count; i++)
                        if (path.Points[i].Count > 1)
                            e.Graphics.DrawLines(path.Items[i].Type == espToolPathItemType.espRAPIDMOVE ? rapid : feed, path.Points[i].Select(At).ToArray());
            }
        }
    }
}
