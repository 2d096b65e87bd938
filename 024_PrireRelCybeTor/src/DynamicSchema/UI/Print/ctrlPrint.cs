namespace PrireRel.CybeTor.DynamicSchema.UI.Print
{
	/// <summary>
	/// View of the schema print tool (M4040_3). PrintUIP adds the question panels it prints to
	/// this control so their events get registered.
	/// </summary>
	public class ctrlPrint : System.Windows.Forms.UserControl
	{
		public ctrlPrint()
		{
			this.Name = "ctrlPrint";
		}
	}
}
