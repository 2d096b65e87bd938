/*
 * Exposes a tooth grid row's settings to the property grid. Each is stored in the base property
 * table under the key that ToothCardAnswersControl.Initialize reads.
 */
using System.ComponentModel;
using System.Drawing.Design;
using PrireRel.CybeTor.DynamicSchema.UI.Designer;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Designer properties of a tooth grid row; read by ToothCardAnswersControl.
	/// </summary>
	public class ToothGridProperties : PropertyBase
	{
		public ToothGridProperties()
		{
		}

		[Description("The SKS Code associated with the control"), Category("Data"),
		Editor(typeof(SKSEditor), typeof(UITypeEditor))]
		public string SKSCode
		{
			get { return GetStringValue("SKSCode", ""); }
			set { SetObjectValue("SKSCode", value); }
		}

		[Description("The jaw whose teeth the row shows"), Category("Data")]
		public ToothGridRowType RowType
		{
			// An unset RowType reads as None, and the answer control turns None into both jaws, 32
			// cells.
			get { return (ToothGridRowType)GetEnumValue("RowType", ToothGridRowType.None.ToString(), typeof(ToothGridRowType)); }
			set { SetObjectValue("RowType", value); }
		}

		[Description("The Width of each tooth cell"), Category("Data")]
		public string CellWidth
		{
			// Stored as text. The control parses it as an int and keeps its 24 pixel default when
			// the text is empty or not a number.
			get { return GetStringValue("CellWidth", ""); }
			set { SetObjectValue("CellWidth", value); }
		}

		[Description("The validation rule for every cell"), Category("Validation")]
		public ToothGridValidators ValidationRules
		{
			get { return (ToothGridValidators)GetEnumValue("ValidationRules", ToothGridValidators.None.ToString(), typeof(ToothGridValidators)); }
			set { SetObjectValue("ValidationRules", value); }
		}
	}
}
