using PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.FourMonthVisit
{
	/// <summary>
	/// The 2-3 month visit's popup of the mother's wellbeing, shown at the 4-6 month visit; its answers are stored under this visit.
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
