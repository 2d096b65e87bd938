using PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.EightMonthVisit
{
	/// <summary>
	/// The 2-3 month visit's popup of the father's wellbeing, shown at the 8-10 month visit; its answers are stored under this visit.
	/// </summary>
	public class FormEightMonthVisitParentWellfareFatherPopup : FormTwoMonthVisitParentWellfareFatherPopup
	{
		public FormEightMonthVisitParentWellfareFatherPopup()
		{
			this.visitationType = ParentWelfareFatherSchemaVisitationTypes.D1;
			this.labelHeadline.Text = "Fars tilstand ved 8-10 mdr. besøget";
			this.labelDescription.Text = "Ved 8-10 mdr. besøget skal følgende felter udfyldes.";
		}
	}
}
