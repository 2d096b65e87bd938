using PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
	/// <summary>
	/// The mother's wellbeing popup of the 2-3 month visit, storing its answers under this visit.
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
