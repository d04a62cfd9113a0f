// Stand-in for the CAM host program (part of stubs/EspritHost): its menus and toolbars, on the
// window's menu bar and toolbar panel. Picking a command raises AddIn.OnCommand.
namespace EspritHost
{
    using System;
    using System.Drawing;
    using System.IO;
    using System.Linq;
    using System.Windows.Forms;
    using EspritConstants;

    class HostMenus : EspritMenus.Menus
    {
        readonly MenuStrip bar;
        readonly HostAddIn addIn;

        public HostMenus(MenuStrip bar, HostAddIn addIn)
        {
            this.bar = bar;
            this.addIn = addIn;
        }

        public EspritMenus.Menu Item(object Index) => new HostMenu(
            (ToolStripMenuItem)(Index is string caption ? bar.Items.Cast<ToolStripItem>().First(m => m.Text == caption) : bar.Items[Convert.ToInt32(Index) - 1]),
            addIn);
    }

    class HostMenu : EspritMenus.Menu
    {
        readonly ToolStripMenuItem menu;
        readonly HostAddIn addIn;

        public HostMenu(ToolStripMenuItem menu, HostAddIn addIn)
        {
            this.menu = menu;
            this.addIn = addIn;
        }

        public int Count => menu.DropDownItems.Count;

        /// <summary>
        /// Items are found by caption or by index from 1; an index out of range throws.
        /// </summary>
        ToolStripItem Find(object Index) => Index is string caption
            ? menu.DropDownItems.Cast<ToolStripItem>().FirstOrDefault(i => i.Text == caption)
            : menu.DropDownItems[Convert.ToInt32(Index) - 1];

        public EspritMenus.MenuItem Item(object Index) => new HostMenuItem(Find(Index));

        public EspritMenus.MenuItem Add(espMenuItemType Type, object Caption, object CommandId)
        {
            ToolStripItem item = Type == espMenuItemType.espMenuItemNone
                ? new ToolStripSeparator()
                : (ToolStripItem)new ToolStripMenuItem((string)Caption, null, (s, e) => addIn.Run(Convert.ToInt32(CommandId)));
            menu.DropDownItems.Add(item);
            return new HostMenuItem(item);
        }

        public void Remove(object Index)
        {
            ToolStripItem item = Find(Index);
            if (item != null) menu.DropDownItems.Remove(item);
        }
    }

    class HostMenuItem : EspritMenus.MenuItem
    {
        readonly ToolStripItem item;

        public HostMenuItem(ToolStripItem item) => this.item = item ?? throw new ArgumentException("No such menu item");

        public espMenuItemType Type => item is ToolStripSeparator ? espMenuItemType.espMenuItemNone : espMenuItemType.espMenuItemCommand;
    }

    class HostToolBars : Esprit.ToolBarsClass
    {
        readonly ToolStripPanel panel;
        readonly HostAddIn addIn;

        public HostToolBars(ToolStripPanel panel, HostAddIn addIn)
        {
            this.panel = panel;
            this.addIn = addIn;
        }

        public override int Count => panel.Controls.Count;

        public override Esprit.ToolBar this[object Index] => new HostToolBar(
            Index is string name ? panel.Controls.OfType<ToolStrip>().First(t => t.Name == name) : (ToolStrip)panel.Controls[Convert.ToInt32(Index) - 1],
            addIn);

        public override Esprit.ToolBar Add(string Name)
        {
            var strip = new ToolStrip { Name = Name, Text = Name, Visible = false };
            panel.Join(strip, panel.Rows.Length);
            return new HostToolBar(strip, addIn);
        }
    }

    class HostToolBar : Esprit.ToolBarClass
    {
        readonly ToolStrip strip;
        readonly HostAddIn addIn;

        public HostToolBar(ToolStrip strip, HostAddIn addIn)
        {
            this.strip = strip;
            this.addIn = addIn;
        }

        public override string Name => strip.Name;
        public override int Count => strip.Items.Count;
        public override Esprit.ToolBarControl this[int Index] => new HostToolBarControl(strip.Items[Index - 1]);

        public override Esprit.ToolBarControl Add(espToolBarControl Type, string Name, int Command, object Position)
        {
            var button = new ToolStripButton(Name, null, (s, e) => addIn.Run(Command));
            strip.Items.Add(button);
            return new HostToolBarControl(button);
        }

        public override void AddSeparator(object Position) => strip.Items.Add(new ToolStripSeparator());
        public override void Remove(int Index) => strip.Items.RemoveAt(Index - 1);
        public override void Dock(espToolBarPosition DockLocation) => strip.Visible = true;
    }

    class HostToolBarControl : Esprit.ToolBarControlClass
    {
        readonly ToolStripItem item;

        public HostToolBarControl(ToolStripItem item) => this.item = item;

        public override bool Enabled { get => item.Enabled; set => item.Enabled = value; }
        public override string ScreenTip { get => item.ToolTipText; set => item.ToolTipText = value; }

        /// <summary>
        /// Shows the small bitmap in place of the caption; a file that isn't there throws, as the
        /// caption then stays.
        /// </summary>
        public override void SetBitmap(string SmallBitmap, string LargeBitmap)
        {
            item.Image = new Bitmap(new MemoryStream(File.ReadAllBytes(SmallBitmap)));
            item.DisplayStyle = ToolStripItemDisplayStyle.Image;
        }
    }
}
