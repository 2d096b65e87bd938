using PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
	/// <summary>
	/// The 2-3 month visit's popup of the father's wellbeing, shown at the establishing visit; its answers are stored under this visit.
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
