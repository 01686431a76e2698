// Stand-in for the Janus UITab control (a commercial library that can't be had here): a tab
// control whose pages can hide their tabs (TabVisible) and select themselves (Selected).
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Janus.Windows.UI.Tab
{
    public class FormatStyle
    {
        public Color BackColor { get; set; }
    }

    public class StateStyles
    {
        public FormatStyle FormatStyle { get; } = new FormatStyle();
        public FormatStyle SelectedFormatStyle { get; } = new FormatStyle();
    }

    public class UITabPage : TabPage
    {
        bool tabVisible = true;
        internal UITab Owner;

        public Icon Icon { get; set; }
        public StateStyles StateStyles { get; } = new StateStyles();

        /// <summary>Hides or shows the page's tab; a hidden page is taken out of the tab strip.</summary>
        public bool TabVisible
        {
            get { return tabVisible; }
            set { tabVisible = value; Owner?.ShowVisiblePages(); }
        }

        public bool Selected
        {
            get { return Owner != null && Owner.SelectedTab == this; }
            set { if (value && Owner != null && tabVisible) Owner.SelectedTab = this; }
        }
    }

    /// <summary>All pages of a UITab, the hidden ones too, in their order.</summary>
    public class UITabPageCollection : List<UITabPage>
    {
        readonly UITab owner;
        internal UITabPageCollection(UITab owner) { this.owner = owner; }
        public UITabPage Item(int index) { return this[index]; }
        public new void AddRange(IEnumerable<UITabPage> pages)
        {
            foreach (UITabPage page in pages) page.Owner = owner;
            base.AddRange(pages);
            owner.ShowVisiblePages();
        }
    }

    public class UITab : TabControl, ISupportInitialize
    {
        public UITab() { TabPages = new UITabPageCollection(this); }

        public new UITabPageCollection TabPages { get; }
        public int FirstTabOffset { get; set; }
        public StateStyles TabsStateStyles { get; } = new StateStyles();

        public void BeginInit() { }
        public void EndInit() { }

        internal void ShowVisiblePages()
        {
            TabPage selected = SelectedTab;
            UITabPage[] shown = TabPages.Where(p => p.TabVisible).ToArray();
            if (shown.SequenceEqual(base.TabPages.Cast<TabPage>())) return;
            base.TabPages.Clear();
            base.TabPages.AddRange(shown);
            if (selected != null && shown.Contains(selected)) SelectedTab = selected;
        }
    }
}
