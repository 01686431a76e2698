/*
 * Static helpers for a Janus GridEX: they change how the current row is highlighted, move to the
 * row whose column holds a given value, or go to a row by index. Each helper then focuses the grid
 * and selects the current cell's text.
 */
using System.Windows.Forms;
using System.Drawing;
using Janus.Windows.GridEX;
using Janus.Windows.EditControls;

namespace TELNORO.Common.Util
{
	public class GridSetting
	{
		#region Methods
		// Sets the highlight color of the current row of the grid.
		public static void HighlightSelectRowColor(GridEX grid)
		{
			// The method does nothing when the grid has no current row.
			if(grid.GetRow() == null)
				return;
			{
				// When the current row is a group header, the selection colours are set to the
				// normal window colours so the header does not look highlighted. Data rows get the
				// system highlight colours.
				if(grid.GetRow().RowType == RowType.GroupHeader)
				{
					grid.SelectedFormatStyle.BackColor = SystemColors.Window;
					grid.SelectedFormatStyle.ForeColor = Color.Black;
				}
				else
				{
					grid.SelectedFormatStyle.BackColor = SystemColors.Highlight;
					grid.SelectedFormatStyle.ForeColor = SystemColors.HighlightText;
				}
			}
		}
		public static void SetSelectedRow(GridEX grid,string colname,string colvalues)
		{
			// colname must name a column of the root table. The Find call looks for a cell in that
			// column equal to colvalues.
			GridEXColumn col = grid.RootTable.Columns[colname];
			grid.Find(col, ConditionOperator.Equal, colvalues, -1, 1);
			grid.Focus();
			grid.SelectCurrentCellText();
		}

		public static void SetDefaultRowSelected(GridEX grid, int rownum)
		{
			// The row is changed only when the grid is bound and has rows. rownum is not
			// range-checked here.
			if(grid.DataSource != null && grid.RowCount>0)
			{
				grid.Row= rownum;
				grid.Focus();
				grid.SelectCurrentCellText();
			}
		}
		#endregion
	}
}
