using Janus.Windows.GridEX;

namespace TELNORO.Common.Util
{
	public class SetGridColButtonMode
	{
		/// <summary>
		/// ButtonDisplayMode is set on the columns of the grid's root table, so it affects every
		/// row, and it is set whether or not the grid has rows yet.
		/// </summary>
		public static void setColbuttondisplaymode(GridEX grid, CellButtonDisplayMode displaymode)
		{
			GridEXTable t = grid.RootTable;

			for(int j = 0; j < t.Columns.Count ; j++)
			{
				// Only columns that already have a button are changed.
				if( t.Columns[j].ButtonStyle != ButtonStyle.NoButton)
				{
					t.Columns[j].ButtonDisplayMode = displaymode;
				}
			}
		}

		public static void setAllColbuttondisplaymode(GridEX grid, CellButtonDisplayMode displaymode)
		{
			GridEXTable t = grid.RootTable;

			for(int j = 0; j < t.Columns.Count ; j++)
			{
				t.Columns[j].ButtonDisplayMode = displaymode;
			}
		}

		public static void setSpecColbuttondisplaymode(GridEX grid, string columnKey, CellButtonDisplayMode displaymode)
		{
			// Throws if no column with this key exists in the grid's root table.
			grid.RootTable.Columns[columnKey].ButtonDisplayMode = displaymode;
		}

	};
}
