/*
 * Holds a date picker control's width, code, picker format and custom format string in the
 * inherited property table.
 */
using System;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.Designer;
using System.Drawing.Design;
using System.ComponentModel;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Summary description for DatePickerProperties.
	/// </summary>
	public class DatePickerProperties : PropertyBase
	{

        [Description("The Width of the control"), Category("Data")]
        public string Width
        {
            get { return GetStringValue("Width", ""); }
            set { SetObjectValue("Width", value); }
        }

        [Description("SKSCode for the answer"), Category("Data"),
        Editor(typeof(SKSEditor), typeof(UITypeEditor))]
        public string SKSCode
        {
            get { return GetStringValue("SKSCode", ""); }
            set { SetObjectValue("SKSCode", value); }
        }

        [Description("DateTime format"), Category("Data")]
		public DateTimePickerFormat Format
		{
			// With nothing stored, the name "Long" is saved and parsed case-insensitively, so the
			// default is DateTimePickerFormat.Long. A value set through the setter comes back as
			// the enum itself.
			get { return (DateTimePickerFormat)GetEnumValue("Format", DateTimePickerFormat.Long.ToString(), typeof(DateTimePickerFormat)); }
			set { SetObjectValue("Format", value); }
		}

		[Description("Custom Date format"), Category("Data")]
		public string CustomFormat
		{
			get { return GetStringValue("CustomFormat", ""); }
			set { SetObjectValue("CustomFormat", value); }
		}


		public DatePickerProperties()
		{
		}
	}
}
