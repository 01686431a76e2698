using System.Windows.Forms;

namespace TELNORO.Common.Controls
{
	/// <summary>
	/// A drop-down list for choosing one item.
	/// </summary>
	public class AdvanceCombo : ComboBox
	{
	}
}
