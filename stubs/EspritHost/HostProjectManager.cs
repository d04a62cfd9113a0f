// Stand-in for the CAM host program (part of stubs/EspritHost): the project manager, whose tabs
// the add-in's forms are docked into by their window handle.
namespace EspritHost
{
    using System;
    using System.Windows.Forms;

    class HostProjectManager : Esprit.ProjectManagerClass
    {
        readonly TabControl tabs;
        readonly HostPMTabs pmTabs;

        public HostProjectManager(TabControl tabs)
        {
            this.tabs = tabs;
            pmTabs = new HostPMTabs(tabs);
        }

        public override Esprit.PMTabs PMTabs => pmTabs;
        public override bool Visible { get => tabs.Visible; set => tabs.Visible = value; }
    }

    class HostPMTabs : Esprit.PMTabsClass
    {
        readonly TabControl tabs;

        public HostPMTabs(TabControl tabs) => this.tabs = tabs;

        /// <summary>
        /// Docks the form whose handle is given into a new tab page, shows it and returns its tab.
        /// </summary>
        public override Esprit.PMTab Add(int HWND, string Caption, int Icon, object Order)
        {
            var form = (Form)Control.FromHandle(new IntPtr(HWND));
            var page = new TabPage(Caption) { Tag = HWND };
            form.TopLevel = false;
            form.FormBorderStyle = FormBorderStyle.None;
            form.AutoSize = false; // the pane sizes the docked window, as the host's pane does
            form.Dock = DockStyle.Fill;
            page.Controls.Add(form);
            tabs.TabPages.Add(page);
            form.Show();
            return new HostPMTab(page);
        }

        TabPage PageOf(int HWND)
        {
            foreach (TabPage page in tabs.TabPages)
                if (new HostPMTab(page).HWND == HWND) return page;
            return null;
        }

        public override void Remove(int HWND)
        {
            TabPage page = PageOf(HWND);
            page?.Controls.Clear();
            tabs.TabPages.Remove(page);
        }

        public override int Count => tabs.TabCount;
        public override Esprit.PMTab this[int Index] => new HostPMTab(tabs.TabPages[Index - 1]);
        public override int HWND => tabs.Handle.ToInt32();
        public override void ActivateTab(int Index) => tabs.SelectedIndex = Index - 1;

        public override Esprit.PMTab ActiveTab
        {
            get => new HostPMTab(tabs.SelectedTab);
            set => tabs.SelectedTab = PageOf(value.HWND);
        }
    }

    class HostPMTab : Esprit.PMTabClass
    {
        readonly TabPage page;

        public HostPMTab(TabPage page) => this.page = page;

        public override string Caption => page.Text;

        /// <summary>
        /// The handle given to Add (the form gets a new one as it becomes a child), or that of the
        /// host's own window in the tab.
        /// </summary>
        public override int HWND => (int?)page.Tag ?? page.Controls[0].Handle.ToInt32();
    }
}
