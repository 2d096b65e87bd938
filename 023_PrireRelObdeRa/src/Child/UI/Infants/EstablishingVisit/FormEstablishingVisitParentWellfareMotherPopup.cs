using PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
	/// <summary>
	/// The 2-3 month visit's popup of the mother's wellbeing, shown at the establishing visit; its answers are stored under this visit.
	/// </summary>
	public class FormEstablishingVisitParentWellfareMotherPopup : FormTwoMonthVisitParentWellfareMotherPopup
	{
		public FormEstablishingVisitParentWellfareMotherPopup()
		{
			this.visitationType = ParentWelfareMotherSchemaVisitationTypes.A1;
			this.labelHeadline.Text = "Mors tilstand ved etableringsbesøget";
			this.labelDescription.Text = "Ved etableringsbesøget skal følgende felter udfyldes.";
		}
	}
}
