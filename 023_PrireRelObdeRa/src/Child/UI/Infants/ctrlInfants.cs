/*
 * Gives the content group box a blank caption at construction.
 */
namespace PrireRel.ObdeRa.Child.UI.Infants
{
	public partial class ctrlInfants
	{
		private void init()
		{
			this.groupBoxContent.Text = " ";
		}
	}
}
