/*
 * Five journal view choices numbered 0 to 4, Tasks being the default.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	public enum enumJournalView
	{
		Tasks = 0,
		Phases = 1,
		Schemas = 2,
		Materials = 3,
		Notes = 4,
	}
}
