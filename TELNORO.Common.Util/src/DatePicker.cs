using System.Windows.Forms;

namespace TELNORO.Common.Controls
{
	/// <summary>
	/// A box for picking a date.
	/// </summary>
	public class DatePicker : DateTimePicker
	{
	}
}
