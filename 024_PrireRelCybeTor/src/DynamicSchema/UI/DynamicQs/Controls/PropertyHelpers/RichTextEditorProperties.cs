/*
 * Exposes the rich text answer's SKS code, width and height to the property grid. Each is stored
 * as a string in the base property table and reads back as an empty string when unset.
 */
using System.ComponentModel;
using System.Drawing.Design;
using PrireRel.CybeTor.DynamicSchema.UI.Designer;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Designer properties of the rich text answer; the keys are the ones DynamicRichTextEditor
	/// reads.
	/// </summary>
	public class RichTextEditorProperties : PropertyBase
	{
		public RichTextEditorProperties()
		{
		}

		/// <summary>
		/// The SKSEditor attribute makes the grid open the SKS dictionary through the designer
		/// instead of taking free text.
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
	}
}
