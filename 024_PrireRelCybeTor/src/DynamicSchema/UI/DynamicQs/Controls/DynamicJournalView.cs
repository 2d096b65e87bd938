/*
 * Read-only host whose function id is chosen from the journal view selected in its designer
 * properties.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	using System.Windows.Forms;

	using PrireRel.Controls;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
	using PrireRel.CybeTor.DynamicSchema.BM;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers;

	public class DynamicJournalView : DynamicUIPHostReadOnly
	{

		public DynamicJournalView() : base("")
		{

		}

		/// <summary>
		/// Initializes control with the properties as provided by the designer
		/// </summary>
		public override void Initialize(DQAnswer ans)
		{
			base.Initialize(ans);

			// The cast assumes PropertiesDesigner is a JournalViewProperties; any other type
			// throws here. A view not listed below leaves FunctionID unchanged.
			switch (((JournalViewProperties)ans.PropertiesDesigner).View)
			{
				case enumJournalView.Tasks:
					FunctionID = "M51_A"; 
					break;

				case enumJournalView.Phases:
					FunctionID = "M51_B";
					break;

				case enumJournalView.Schemas:
					FunctionID = "M51_C";
					break;

				case enumJournalView.Materials:
					FunctionID = "M14";
					break;

				case enumJournalView.Notes:
					FunctionID = "M51_E";
					break;
			}
		}
	}
}
