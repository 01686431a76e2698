/*
 * Reads a grid column value as text, returning an empty string for null.
 */
using Janus.Windows.GridEX;

namespace TELNORO.Common.Util
{
	public class SafeGridValue
	{
		public static string safeStr(GridEX grid, string colName)
		{
			if (grid.GetValue(colName)!= null)
			{
				return grid.GetValue(colName).ToString();
			}
			else
			{
				return "";
			}
		}
	}
}
