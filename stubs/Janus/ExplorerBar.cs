// Stand-in for the Janus ExplorerBar control (a commercial library that can't be had here):
// a panel that lists its groups and their visible items; a click on an item raises ItemClick.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Janus.Windows.ExplorerBar
{
    /// <summary>
    /// Keeps the ExplorerBar style settings as plain values and lays the bar out itself: each
    /// group's Text becomes a bold header label and each visible item a flat button below it, from
    /// TopMargin down, with GroupSeparation pixels between groups. Of the styles, only the
    /// FormatStyle back colors of GroupsStateStyles and ItemsStateStyles reach the drawn controls.
    /// Rebuild runs again on EndInit, on an AddRange to Groups or to a group's Items, and on any
    /// change to an element's Text, ToolTipText or Visible, through the shared Changed callback. A
    /// click on a button raises ItemClick with that item.
    /// </summary>
    public enum TriState { False, True, Empty }
    public enum BackgroundThemeStyle { None, GradientVertical }
    public enum HeaderRoundCorners { None, All }
    public enum VisualStyle { Standard, Office2003, Office2007Glass, Office2007Blue }

    public class FormatStyle
    {
        public Color BackColor { get; set; }
        public Color BackColorGradient { get; set; }
        public Color ForeColor { get; set; }
        public TriState FontBold { get; set; }
        public TriState FontStrikeout { get; set; }
    }

    public class StateStyles
    {
        public FormatStyle FormatStyle { get; } = new FormatStyle();
        public FormatStyle HotFormatStyle { get; } = new FormatStyle();
        public FormatStyle SelectedFormatStyle { get; } = new FormatStyle();
    }

    public class ScrollBarStyle
    {
        public Color ControlColor { get; set; }
        public Color HoverBaseColor { get; set; }
        public Color HoverBlendColor { get; set; }
        public Color ScrollBarColor { get; set; }
    }

    public class VisualStyleAreas
    {
        public VisualStyle BackgroundStyle { get; set; }
        public VisualStyle GroupHeaderStyle { get; set; }
        public VisualStyle HoverItemStyle { get; set; }
        public VisualStyle ItemsStyle { get; set; }
    }

    /// <summary>Something whose shown text changed, so that the bar lays itself out again.</summary>
    public abstract class ExplorerBarElement
    {
        string text, toolTipText;
        internal Action Changed = delegate { };
        public string Key { get; set; }
        public Cursor Cursor { get; set; }
        public string Text { get { return text; } set { text = value; Changed(); } }
        public string ToolTipText { get { return toolTipText; } set { toolTipText = value; Changed(); } }
    }

    public class ExplorerBarItem : ExplorerBarElement
    {
        bool visible = true;
        public Icon Icon { get; set; }
        public Shortcut Shortcut { get; set; }
        public StateStyles StateStyles { get; } = new StateStyles();
        public bool Visible { get { return visible; } set { visible = value; Changed(); } }
    }

    public class ExplorerBarGroup : ExplorerBarElement
    {
        public ExplorerBarGroup() { Items = new KeyedList<ExplorerBarItem>(() => Changed()); }
        public KeyedList<ExplorerBarItem> Items { get; }
    }

    /// <summary>A list that finds its elements by Key.</summary>
    public class KeyedList<T> : List<T> where T : ExplorerBarElement
    {
        readonly Action changed;
        internal KeyedList(Action changed) { this.changed = changed; }
        public T this[string key] { get { return this.First(e => e.Key == key); } }
        public new void AddRange(IEnumerable<T> elements)
        {
            foreach (T e in elements) e.Changed = changed;
            base.AddRange(elements);
            changed();
        }
    }

    public class ItemEventArgs : EventArgs
    {
        public ItemEventArgs(ExplorerBarItem item) { Item = item; }
        public ExplorerBarItem Item { get; }
    }

    public delegate void ItemEventHandler(object sender, ItemEventArgs e);

    public class ExplorerBar : Panel, ISupportInitialize
    {
        readonly ToolTip toolTip = new ToolTip();

        public ExplorerBar()
        {
            AutoScroll = true;
            Groups = new KeyedList<ExplorerBarGroup>(Rebuild);
        }

        public event ItemEventHandler ItemClick;

        public KeyedList<ExplorerBarGroup> Groups { get; }
        public FormatStyle BackgroundFormatStyle { get; } = new FormatStyle();
        public BackgroundThemeStyle BackgroundThemeStyle { get; set; }
        public Color BlendColor { get; set; }
        public Color FlatBorderColor { get; set; }
        public int GroupSeparation { get; set; } = 10;
        public StateStyles GroupsStateStyles { get; } = new StateStyles();
        public HeaderRoundCorners HeaderRoundedCorners { get; set; }
        public StateStyles ItemsStateStyles { get; } = new StateStyles();
        public ScrollBarStyle ScrollBarStyle { get; } = new ScrollBarStyle();
        public StateStyles SpecialGroupsStateStyles { get; } = new StateStyles();
        public int TopMargin { get; set; }
        public bool UseCompatibleTextRendering { get; set; }
        public VisualStyleAreas VisualStyleAreas { get; } = new VisualStyleAreas();
        public Janus.Windows.Common.VisualStyleManager VisualStyleManager { get; set; }

        public void BeginInit() { }
        public void EndInit() { Rebuild(); }

        /// <summary>Shows each group as a header and each of its visible items as a flat button below it.</summary>
        void Rebuild()
        {
            SuspendLayout();
            Controls.Clear();
            int top = TopMargin;
            foreach (ExplorerBarGroup group in Groups)
            {
                var header = new Label
                {
                    Text = group.Text, Top = top, Left = 4, Width = Math.Max(Width - 8, 100), Height = 24,
                    BackColor = GroupsStateStyles.FormatStyle.BackColor, Font = new Font(Font, FontStyle.Bold),
                    TextAlign = ContentAlignment.MiddleLeft
                };
                Controls.Add(header);
                top += header.Height;
                foreach (ExplorerBarItem item in group.Items.Where(i => i.Visible))
                {
                    var button = new Button
                    {
                        Text = item.Text, Tag = item, Top = top, Left = 4, Width = header.Width, Height = 22,
                        FlatStyle = FlatStyle.Flat, TextAlign = ContentAlignment.MiddleLeft,
                        BackColor = ItemsStateStyles.FormatStyle.BackColor
                    };
                    button.FlatAppearance.BorderSize = 0;
                    button.Click += (s, e) => ItemClick?.Invoke(this, new ItemEventArgs(item));
                    toolTip.SetToolTip(button, item.ToolTipText);
                    Controls.Add(button);
                    top += button.Height;
                }
                top += GroupSeparation;
            }
            ResumeLayout();
        }
    }
}
