using Janus.Windows.GridEX;

namespace TELNORO.Common.Util
{
	public class SetGridColButtonMode
	{
		/// <summary>
		/// Every pass takes the current row from GetRow, so the outer loop repeats the same row
		/// rather than walking the rows. ButtonDisplayMode is set on the column, so it affects
		/// every row.
		/// </summary>
		public static void setColbuttondisplaymode(GridEX grid, CellButtonDisplayMode displaymode)
		{
			for(int i = 0; i < grid.RowCount; i++)
			{
				GridEXRow r = grid.GetRow();

				for(int j = 0; j < r.Table.Columns.Count ; j++)
				{
					// Only columns that already have a button are changed.
					if( r.Cells[j].Column.ButtonStyle != ButtonStyle.NoButton)
					{
						r.Cells[j].Column.ButtonDisplayMode = displaymode;
					}
				}
			}
		}

		public static void setAllColbuttondisplaymode(GridEX grid, CellButtonDisplayMode displaymode)
		{
			for(int i = 0; i < grid.RowCount; i++)
			{
				GridEXRow r = grid.GetRow();

				for(int j = 0; j < r.Table.Columns.Count ; j++)
				{
					r.Cells[j].Column.ButtonDisplayMode = displaymode;
				}
			}
		}

		public static void setSpecColbuttondisplaymode(GridEX grid, string columnKey, CellButtonDisplayMode displaymode)
		{
			for(int i = 0; i < grid.RowCount; i++)
			{
				GridEXRow r = grid.GetRow();

				// Throws if no column with this key exists in the current row's table.
				r.Cells[columnKey].Column.ButtonDisplayMode = displaymode;

			}
		}

	};
}
