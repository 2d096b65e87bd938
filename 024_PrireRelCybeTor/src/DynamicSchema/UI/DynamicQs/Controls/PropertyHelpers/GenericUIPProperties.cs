/*
 * Holds the width, height and code settings of a generic control, each stored as a string in the
 * inherited property table under its property name. JournalViewProperties derives from it to add a
 * View setting.
 */
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.Designer;
using System.Drawing.Design;
using System.ComponentModel;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Summary description for GenericUIPProperties.
	/// </summary>
	public class GenericUIPProperties : PropertyBase
	{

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

        [Description("The SKS Code associated with the control"), Category("Data"),
        Editor(typeof(SKSEditor), typeof(UITypeEditor))]
        public string SKSCode
        {
            // An unset code reads as an empty string, which is then kept in the table and written
            // to XML.
            get { return GetStringValue("SKSCode", ""); }
            set { SetObjectValue("SKSCode", value); }
        }

	}
}
