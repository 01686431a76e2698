// Stand-in for the Janus Windows Forms controls (a commercial library that can't be had here):
// the style holders that the designer files set. They keep their values and draw nothing.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;

namespace Janus.Windows.Common
{
    public enum VisualStyle { Standard, Office2003, Office2007 }

    public class JanusColorScheme
    {
        public string Name { get; set; }
        public Color ActiveCaptionColor { get; set; }
        public Color ActiveCaptionTextColor { get; set; }
        public Color ControlColor { get; set; }
        public Color ControlDarkColor { get; set; }
        public Color ControlTextColor { get; set; }
        public Color DisabledColor { get; set; }
        public Color GrayTextColor { get; set; }
        public Color HighlightColor { get; set; }
        public Color HighlightTextColor { get; set; }
        public Color InfoColor { get; set; }
        public Color InfoTextColor { get; set; }
        public Color MenuColor { get; set; }
        public Color MenuTextColor { get; set; }
        public Color OfficeCustomColor { get; set; }
        public bool UseThemes { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public Color WindowColor { get; set; }
        public Color WindowTextColor { get; set; }
    }

    public class VisualStyleManager : Component
    {
        public VisualStyleManager(IContainer container) { container.Add(this); }
        public List<JanusColorScheme> ColorSchemes { get; } = new List<JanusColorScheme>();
    }
}

namespace Janus.Windows.UI.Dock
{
    public enum PanelVisualStyle { Standard, Office2003, Office2007 }
}

namespace Janus.Windows.EditControls
{
    /// <summary>A group box with a caption.</summary>
    public class UIGroupBox : System.Windows.Forms.GroupBox, ISupportInitialize
    {
        public Janus.Windows.UI.Dock.PanelVisualStyle VisualStyle { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace Janus.Windows.CalendarCombo
{
    /// <summary>A date box that drops down a calendar.</summary>
    public class CalendarCombo : System.Windows.Forms.DateTimePicker { }
}

namespace Janus.Data
{
    /// <summary>A condition on the value of a column, such as a filter on a grid's rows.</summary>
    public class FilterCondition
    {
        public FilterCondition(string columnKey, Janus.Windows.GridEX.ConditionOperator conditionOperator, object value)
        {
            ColumnKey = columnKey; ConditionOperator = conditionOperator; Value = value;
        }
        public string ColumnKey { get; }
        public Janus.Windows.GridEX.ConditionOperator ConditionOperator { get; }
        public object Value { get; }
    }
}
