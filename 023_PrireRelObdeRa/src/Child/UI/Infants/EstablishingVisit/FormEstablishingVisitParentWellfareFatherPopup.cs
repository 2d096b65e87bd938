using PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
	/// <summary>
	/// The father's wellbeing popup of the 2-3 month visit, storing its answers under this visit.
	/// </summary>
	public class FormEstablishingVisitParentWellfareFatherPopup : FormTwoMonthVisitParentWellfareFatherPopup
	{
		public FormEstablishingVisitParentWellfareFatherPopup()
		{
			this.visitationType = ParentWelfareFatherSchemaVisitationTypes.A1;
			this.labelHeadline.Text = "Fars tilstand ved etableringsbesøget";
			this.labelDescription.Text = "Ved etableringsbesøget skal følgende felter udfyldes.";
		}
	}
}
