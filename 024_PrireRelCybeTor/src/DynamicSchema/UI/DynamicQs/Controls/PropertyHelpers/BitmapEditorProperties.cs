/*
 * Holds the settings of a bitmap annotation control as entries in the inherited property table,
 * keyed by property name. Sizes and pen width are kept as strings and the pen color as an ARGB
 * integer. The icon list and code fields open custom editors in a property grid.
 */
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Design;
using System.ComponentModel;
using PrireRel.CybeTor.DynamicSchema.UI.Designer;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Summary description for BitmapEditorProperties.
	/// </summary>
	public class BitmapEditorProperties : PropertyBase
	{
		public BitmapEditorProperties()
		{
		}
        [Description("Image to annotate on"), Category("Data")]
        public string BackImage
        {
            // Reading an unset value stores an empty string in the table, so it then appears in
            // the XML output.
            get { return GetStringValue("BackImage", ""); }
            set { SetObjectValue("BackImage", value); }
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
        [Description("The PenWidth of the control"), Category("Data")]
        public string PenWidth
        {
            get { return GetStringValue("PenWidth", ""); }
            set { SetObjectValue("PenWidth", value); }
        }
        [Description("The PenColor of the control"), Category("Data")]
        public Color PenColor
        {
            // Reading with nothing stored saves Color.Black.ToArgb() and returns black. A string
            // loaded from XML, such as "-16777216", is parsed back to the same color, and the
            // setter stores the ARGB integer rather than the Color.
            get { return GetColorValue( "PenColor", Color.Black.ToArgb()); }
            set { SetColorValue( "PenColor", value); }
        }
        [Description("Icon List"), Category("Data"),
        Editor(typeof(IconSelector), typeof(UITypeEditor))]
        public string Icons
        {
            get { return GetStringValue("Icons", ""); }
            set { SetObjectValue("Icons", value); }
        }
        [Description("SKSCode for the answer"), Category("Data"),
        Editor(typeof(SKSEditor), typeof(UITypeEditor))]
        public string SKSCode
        {
            get { return GetStringValue("SKSCode", ""); }
            set { SetObjectValue("SKSCode", value); }
        }

	}
}
