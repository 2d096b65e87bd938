using PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.MaternityVisit
{
	/// <summary>
	/// The 2-3 month visit's popup of the mother's wellbeing, shown at the maternity / early visit; its answers are stored under this visit.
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
