using PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.FourMonthVisit
{
	/// <summary>
	/// The mother's wellbeing popup of the 2-3 month visit, storing its answers under this visit.
	/// </summary>
	public class FormFourMonthVisitParentWellfareMotherPopup : FormTwoMonthVisitParentWellfareMotherPopup
	{
		public FormFourMonthVisitParentWellfareMotherPopup()
		{
			this.visitationType = ParentWelfareMotherSchemaVisitationTypes.C1;
			this.labelHeadline.Text = "Mors tilstand ved 4-6 mdr. besøget";
			this.labelDescription.Text = "Ved 4-6 mdr. besøget skal følgende felter udfyldes.";
		}
	}
}
