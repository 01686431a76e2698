/*
 * Sets the text of a Janus GridEX record navigator, so that a filtered grid also shows the total
 * record count in front of the usual "Record: n Of m" text. The grid's data source must be a
 * DataView or a DataTable.
 */
using System;
using System.Windows.Forms;
using Janus.Windows.GridEX;
using Janus.Windows.EditControls;
using System.Data;

namespace TELNORO.Common.Util
{
	public class GridRecordNavigator
	{
		#region Methods
		/// <summary>
		/// The navigator format text: the grid puts the current position and count around the "|"
		/// separator.
		/// </summary>
		private const string recNavigatorText = "Record:|Of";
		private const string totalrecNavigatorText = "Total Records: ";

		// Sets the record navigator text on the grid.
		public GridEX setRecNavigator(GridEX grid)
		{
			// The filter text is always empty here, so filter.PadRight(6) adds just six spaces
			// between the total and the navigator text.
			String filter = String.Empty;
			GridEXBuiltInTextList recordNavigatortext = grid.BuiltInTexts;
			// With no data source the total is written as a fixed "0".
			if(grid.DataSource == null)
			{
				recordNavigatortext[GridEXBuiltInText.ItemOfCountFormat] = totalrecNavigatorText + "0" + filter.PadRight(6) + recNavigatorText;
				return grid;
			}

			// Need to display the count of the filtered Records.
			DataView dv1 = new DataView();
			int count = 0;
			// This is an exact type comparison; dv1 is created only to get the DataView type. Any
			// other source, including a type derived from DataView, goes to the DataTable cast and
			// throws if it is not a DataTable.
			if(grid.DataSource.GetType() == dv1.GetType())
			{
				DataView dv = (DataView)grid.DataSource;
				// A DataView's Count covers only the rows that pass its own RowFilter, while a
				// DataTable counts all of its rows.
				count = dv.Count;
			}
			else
			{
				DataTable dt = (DataTable)grid.DataSource;
				count = dt.Rows.Count;
			}
			// The "Total Records:" prefix is shown only while the grid's own filter is applied.
			// Otherwise the plain navigator text is restored, which also clears a prefix set by an
			// earlier call.
			if(grid.RootTable.FilterApplied != null)
			{
				recordNavigatortext[GridEXBuiltInText.ItemOfCountFormat] = totalrecNavigatorText + count + filter.PadRight(6) + recNavigatorText;
			}
			else  
			{
				recordNavigatortext[GridEXBuiltInText.ItemOfCountFormat] = recNavigatorText;
			}
			
			// The same grid instance is returned so the call can be chained.
			return grid;
		}
		#endregion
	}
}
