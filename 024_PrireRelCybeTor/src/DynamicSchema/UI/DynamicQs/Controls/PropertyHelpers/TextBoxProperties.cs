/*
 * Exposes the text box answer's settings to the property grid. Each property reads and writes one
 * key in the base property table, and its getter returns the default it passes when the key is
 * unset.
 */
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.Designer;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Designer properties of the text box answer; the keys are the ones DynamicTextBox reads.
	/// </summary>
	public class TextBoxProperties : PropertyBase
	{
		public TextBoxProperties()
		{
		}

		/// <summary>
		/// SKSEditor replaces free typing with the designer's dictionary picker for this code.
		/// </summary>
		[Description("The SKS Code associated with the control"), Category("Data"),
		Editor(typeof(SKSEditor), typeof(UITypeEditor))]
		public string SKSCode
		{
			get { return GetStringValue("SKSCode", ""); }
			set { SetObjectValue("SKSCode", value); }
		}

		[Description("The Width of the control"), Category("Data")]
		public string Width
		{
			get { return GetStringValue("Width", ""); }
			set { SetObjectValue("Width", value); }
		}

		[Description("The Height of the control"), Category("Data")]
		public string Height
		{
			get { return GetStringValue("Height", ""); }
			set { SetObjectValue("Height", value); }
		}

		/// <summary>
		/// Kept as text like Width and Height, so the grid accepts any string here, and an unset
		/// key reads as empty.
		/// </summary>
		[Description("The maximum number of characters"), Category("Data")]
		public string MaxLength
		{
			get { return GetStringValue("MaxLength", ""); }
			set { SetObjectValue("MaxLength", value); }
		}

		[Description("Allow more than one line"), Category("Data")]
		public bool Multiline
		{
			get { return GetBoolValue("Multiline", false); }
			set { SetObjectValue("Multiline", value); }
		}

		[Description("The text cannot be changed"), Category("Data")]
		public bool ReadOnly
		{
			get { return GetBoolValue("ReadOnly", false); }
			set { SetObjectValue("ReadOnly", value); }
		}

		[Description("The text shown when there is no answer"), Category("Data")]
		public string DefaultValue
		{
			get { return GetStringValue("DefaultValue", ""); }
			set { SetObjectValue("DefaultValue", value); }
		}

		[Description("Alignment of text")]
		public HorizontalAlignment TextAlign
		{
			// The stored value is turned back into the enum by name, with Left used when the key
			// is unset.
			get { return (HorizontalAlignment)GetEnumValue("TextAlign", HorizontalAlignment.Left.ToString(), typeof(HorizontalAlignment)); }
			set { SetObjectValue("TextAlign", value); }
		}

		[Description("The validation rule associated with the control"), Category("Validation")]
		public TextFieldValidators ValidationRules
		{
			// An unset key reads as the None member, so a new text box starts without a validation
			// rule.
			get { return (TextFieldValidators)GetEnumValue("ValidationRules", TextFieldValidators.None.ToString(), typeof(TextFieldValidators)); }
			set { SetObjectValue("ValidationRules", value); }
		}
	}
}
