using System.Windows.Forms;

namespace PrireRel.CybeTor.Invoice.UI.ListViewEx
{
	/// <summary>
	/// The cell editor of ListViewEx: a text box that hands Tab, Return and the arrow keys to its
	/// key handlers instead of letting the form use them to move the focus.
	/// </summary>
	public class TextBoxEx : TextBox
	{
		protected override bool IsInputKey(Keys keyData)
		{
			switch (keyData & Keys.KeyCode)
			{
				case Keys.Tab:
				case Keys.Return:
				case Keys.Left:
				case Keys.Right:
				case Keys.Up:
				case Keys.Down:
					return true;
			}
			return base.IsInputKey(keyData);
		}
	}
}
