using System.ComponentModel;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Designer properties of the button that opens another schema; read by DynamicSchemaButton.
	/// </summary>
	public class SchemaButtonProperties : PropertyBase
	{
		public SchemaButtonProperties()
		{
		}

		[Description("The Caption of the button"), Category("Data")]
		public string Caption
		{
			get { return GetStringValue("Caption", ""); }
			set { SetObjectValue("Caption", value); }
		}

		[Description("The Width of the control"), Category("Data")]
		public int Width
		{
			// -1 means unset; the button then keeps its own width.
			get { return GetIntValue("Width", -1); }
			set { SetObjectValue("Width", value); }
		}

		[Description("The SKS code of the schema the button opens"), Category("Data")]
		public string SchemaSKS
		{
			get { return GetStringValue("SchemaSKS", ""); }
			set { SetObjectValue("SchemaSKS", value); }
		}
	}
}
