/*
 * Holds a label control's caption, link flag, width, text alignment and font style in the
 * inherited property table. Strings loaded from XML are converted to bool, int and enum values
 * when read.
 */
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.Designer;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Summary description for LabelProperties.
	/// </summary>
	public class LabelProperties : PropertyBase
	{
		public LabelProperties()
		{
		}
		[Description("The Caption associated with the control"), Category("Data")]
	    public string Caption 
	    {
            get { return GetStringValue("Caption", ""); }
            set { SetObjectValue("Caption", value); }
	    }

        [Description("Define a link"), Category("Data")]
        public bool IsLink
        {
            get { return GetBoolValue("IsLink", false); }
            set { SetObjectValue("IsLink", value); }
	    }
        [Description("The Width of the control"), Category("Data")]
        public int Width
        {
            // Unlike the string widths of the other controls, this width is an int. -1 is the
            // unset default, and an empty stored string also gives -1.
            get { return GetIntValue("Width", -1); }
            set { SetObjectValue("Width",value); }
        }

        [Description("Alignment of text")]
        public System.Drawing.ContentAlignment TextAlign
        {
            // Defaults to MiddleLeft; a stored name is parsed case-insensitively.
            get { return (ContentAlignment)GetEnumValue("TextAlign", ContentAlignment.MiddleLeft.ToString(), typeof(ContentAlignment)); }
            set { SetObjectValue("TextAlign", value); }
        }

		public FontStyle FontStyle
		{
			// A saved combination such as "Bold, Italic" parses back, because Enum.Parse accepts
			// comma-separated names.
			get { return (FontStyle)GetEnumValue("FontStyle", FontStyle.Regular.ToString(), typeof(FontStyle)); }
			set { SetObjectValue("FontStyle", value); }
		}
	}
}
