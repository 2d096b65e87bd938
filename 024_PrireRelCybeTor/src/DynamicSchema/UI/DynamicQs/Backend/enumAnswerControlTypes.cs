/*
 * Enumerates twenty answer control kinds, numbered 0 to 19 without gaps; ToothGridRow is zero, so
 * an unset value of this enum reads as ToothGridRow.
 */
using System;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend
{
	public enum enumAnswerControlTypes
	{
		ToothGridRow = 0,
		ComboBox = 1,
		RadioButtonsGroup = 2,
		CheckBox = 3,
		TextBox = 4,
		InputField = 5,
		BitmapEditor = 6,
		RichTextEditor = 7,
		Label = 8,
		Poche = 9,
		VAS = 10,
		GrowthChart = 11,
		XRaySchema = 12,
		TAKXRay = 13,
		DateTime = 14,
		SchemaButton = 15,
		ToothDiagram = 16,
		JournalView = 17,
		DocumentStore = 18,
		Ortovisitation = 19,
	}
}
