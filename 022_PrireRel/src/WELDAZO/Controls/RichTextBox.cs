namespace WELDAZO.Controls
{
	/// <summary>
	/// Exposes the base rich text box under the WELDAZO.Controls namespace without adding
	/// behaviour.
	/// </summary>
	public class RichTextBox : PrireRel.Controls.RichTextBox
	{
		public RichTextBox() : base()
		{
		}
	}
}
