using PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.MaternityVisit
{
	/// <summary>
	/// The mother's wellbeing popup of the 2-3 month visit, storing its answers under this visit.
	/// </summary>
	public class FormMaternityVisitParentWellfareMotherPopup : FormTwoMonthVisitParentWellfareMotherPopup
	{
		public FormMaternityVisitParentWellfareMotherPopup()
		{
			this.visitationType = ParentWelfareMotherSchemaVisitationTypes.BA;
			this.labelHeadline.Text = "Mors tilstand ved barsel / tidligt besøg";
			this.labelDescription.Text = "Ved barsel / tidligt besøg skal følgende felter udfyldes.";
		}
	}
}
