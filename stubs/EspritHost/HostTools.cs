// Stand-in for the CAM host program (part of stubs/EspritHost): the document's tools, filled from a
// tool table the user names, and the tool-library dialog (Esprit.KBMManagerUI.UIManager, which the
// add-in creates with New) that lists them and hands back the one picked.
//
// Tool table: one tool a line, fields separated by commas; blank lines and lines starting with #
// are skipped:  id, type (EndMill, BullNose or BallMill), diameter, corner radius, flutes, unit
// (inch or mm), turret.
namespace EspritHost
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using EspritConstants;

    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostTools : EspritTools.Tools
    {
        static readonly Dictionary<string, espTechnologyType> Types = new Dictionary<string, espTechnologyType>(StringComparer.OrdinalIgnoreCase)
        {
            ["EndMill"] = (espTechnologyType)155,
            ["BullNose"] = (espTechnologyType)163,
            ["BallMill"] = (espTechnologyType)264,
        };

        readonly List<HostTool> tools = new List<HostTool>();

        internal IReadOnlyList<HostTool> List => tools;

        /// <summary>
        /// Replaces the tools with those of the tool table; a line that can't be read throws,
        /// naming it, and leaves the tools as they were.
        /// </summary>
        public void LoadTools(string FileName)
        {
            var read = new List<HostTool>();
            int number = 0;
            foreach (string line in File.ReadAllLines(FileName))
            {
                number++;
                if (line.Trim().Length == 0 || line.TrimStart().StartsWith("#")) continue;
                string[] f = line.Split(',').Select(s => s.Trim()).ToArray();
                if (f.Length < 7 || !Types.TryGetValue(f[1], out espTechnologyType type))
                    throw new FormatException(FileName + ":" + number + ": expected id, EndMill|BullNose|BallMill, diameter, corner radius, flutes, inch|mm, turret");
                var tool = (HostTool)HostTechnology.Create(type, espUnitType.espInch);
                tool.ToolID = f[0];
                tool.ToolDiameter = double.Parse(f[2], CultureInfo.InvariantCulture);
                if (tool is EspritTechnology.ToolMillBullNose) tool.ToolRadius = double.Parse(f[3], CultureInfo.InvariantCulture);
                tool.NumberOfFlutes = int.Parse(f[4], CultureInfo.InvariantCulture);
                tool.ToolUnit = f[5].Equals("mm", StringComparison.OrdinalIgnoreCase) ? espUnitType.espMetric : espUnitType.espInch;
                tool.TurretID = int.Parse(f[6], CultureInfo.InvariantCulture);
                read.Add(tool);
            }
            tools.Clear();
            tools.AddRange(read);
        }

        public void Add(object Technology) => tools.Add((HostTool)Technology);

        /// <summary>
        /// The tool with that ID, or Nothing.
        /// </summary>
        public object Item(object Index) => tools.FirstOrDefault(t => t.ToolID == Convert.ToString(Index));

        public IEnumerator GetEnumerator() => tools.ToList().GetEnumerator();
        public bool Contains(string ToolId) => Item(ToolId) != null;

        void EspritTools.ITools.Remove(object Index) => throw StandIn.Missing();
        object EspritTools.ITools.LoadTool2(string FileName) => throw StandIn.Missing();
        void EspritTools.ITools.Save(string FileName) => throw StandIn.Missing();
        void EspritTools.ITools.Sort(object Comparer) => throw StandIn.Missing();
        void EspritTools.ITools.Reorder(ref Array Tools) => throw StandIn.Missing();
        int EspritTools.ITools.IndexOf(string ToolId) => throw StandIn.Missing();

#pragma warning disable CS0067
        public event EspritTools._IToolEvents_OnCreateEventHandler OnCreate;
        public event EspritTools._IToolEvents_OnModifyEventHandler OnModify;
        public event EspritTools._IToolEvents_OnDeleteEventHandler OnDelete;
        public event EspritTools._IToolEvents_OnReorderEventHandler OnReorder;
#pragma warning restore CS0067
    }

    /// <summary>
    /// What the add-in's New UIManager stands for: a dialog listing the document's tools; GetDBTool
    /// returns the tool picked, or Nothing when the user cancels.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostToolLibrary : Esprit.KBMManagerUI.UIManager
    {
        readonly Func<HostTools> tools;

        public HostToolLibrary(Func<HostTools> tools) => this.tools = tools;

        public object GetDBTool()
        {
            using (var dialog = new Form { Text = "Tool library", ClientSize = new Size(420, 260), StartPosition = FormStartPosition.CenterScreen, MinimizeBox = false, MaximizeBox = false })
            {
                var list = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false };
                foreach (HostTool tool in tools().List)
                    list.Items.Add(string.Format(CultureInfo.InvariantCulture, "{0}  ({1}, D{2} R{3}, {4} flutes, {5})", tool.ToolID,
                        tool.GetType().Name.Substring("HostToolMill".Length), tool.ToolDiameter, tool is EspritTechnology.ToolMillBullNose ? tool.ToolRadius : tool is EspritTechnology.ToolMillBallMill ? tool.ToolDiameter / 2 : 0,
                        tool.NumberOfFlutes, tool.ToolUnit == espUnitType.espInch ? "inch" : "mm"));
                var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, FlowDirection = FlowDirection.RightToLeft, Height = 36 };
                var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK };
                buttons.Controls.AddRange(new Control[] { cancel, ok });
                dialog.Controls.AddRange(new Control[] { list, buttons });
                dialog.AcceptButton = ok;
                dialog.CancelButton = cancel;
                list.DoubleClick += (s, e) => dialog.DialogResult = DialogResult.OK;
                if (list.Items.Count > 0) list.SelectedIndex = 0;
                return dialog.ShowDialog() == DialogResult.OK && list.SelectedIndex >= 0 ? tools().List[list.SelectedIndex] : null;
            }
        }
    }
}
