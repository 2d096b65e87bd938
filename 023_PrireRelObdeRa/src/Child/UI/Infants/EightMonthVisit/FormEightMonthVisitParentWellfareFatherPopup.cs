using PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.EightMonthVisit
{
	/// <summary>
	/// The father's wellbeing popup of the 2-3 month visit, storing its answers under this visit.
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
