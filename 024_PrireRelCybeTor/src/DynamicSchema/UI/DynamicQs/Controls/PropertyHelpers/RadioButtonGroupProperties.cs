using System;
using System.Collections;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Drawing.Design;
using PrireRel.CybeTor.DynamicSchema.UI.Designer;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Designer properties of the radio button and check box groups. The codes of the buttons are
	/// held in SKSCodes and written as the numbered keys SKS01, SKS02, ... that the groups read.
	/// </summary>
	public class RadioButtonGroupProperties : PropertyBase
	{
		public RadioButtonGroupProperties()
		{
			// InitProperties raises this event after loading, so the SKS01..SKSnn keys read from
			// XML are moved into SKSCodes.
			PropertiesInitialized += new EventHandler(RadioButtonGroupProperties_PropertiesInitialized);
		}

		[Description("The SKS Code associated with the control"), Category("Data"),
		Editor(typeof(SKSEditor), typeof(UITypeEditor))]
		public string SKSCode
		{
			get { return GetStringValue("SKSCode", ""); }
			set { SetObjectValue("SKSCode", value); }
		}

		[Description("The validation rule associated with the control"), Category("Validation")]
		public RadioValidators ValidationRules
		{
			get { return (RadioValidators)GetEnumValue("ValidationRules", RadioValidators.None.ToString(), typeof(RadioValidators)); }
			set { SetObjectValue("ValidationRules", value); }
		}

		[Description("The Width of the control"), Category("Data")]
		public string Width
		{
			get { return GetStringValue("Width", ""); }
			set { SetObjectValue("Width", value); }
		}

		[Description("Show the codes as labels beside the buttons"), Category("Data")]
		public bool showLabels
		{
			get { return GetBoolValue("showLabels", true); }
			set { SetObjectValue("showLabels", value); }
		}

		[Description("Fixed width of each button, 0 for automatic"), Category("Data")]
		public int fixedWidth
		{
			get { return GetIntValue("fixedWidth", 0); }
			set { SetObjectValue("fixedWidth", value); }
		}

		/// <summary>
		/// One code per button, in button order.
		/// </summary>
		[Description("The SKS codes of the buttons"), Category("Data"),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Editor("System.Windows.Forms.Design.StringCollectionEditor, System.Design, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", "System.Drawing.Design.UITypeEditor, System.Drawing, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public StringCollection SKSCodes
		{
			get { return _sksCodes; }
		}
		private StringCollection _sksCodes = new StringCollection();

		public override string ToXML()
		{
			string rtn = base.ToXML();
			int index = 1;
			foreach (string str in _sksCodes)
			{
				rtn += FormatXMLProperty("SKS" + index.ToString("00"), str);
				index++;
			}
			return rtn;
		}

		private static bool IsNumberedCode(string key)
		{
			int number;
			return key.StartsWith("SKS") && Int32.TryParse(key.Substring(3), out number);
		}

		private void RadioButtonGroupProperties_PropertiesInitialized(object sender, EventArgs e)
		{
			// The numbered keys leave the table, so ToXML writes each code once, from SKSCodes.
			SortedList sl = new SortedList();
			foreach (DictionaryEntry de in new Hashtable(_htProperties))
			{
				string key = (string)de.Key;
				if (IsNumberedCode(key))
				{
					sl[Int32.Parse(key.Substring(3))] = de.Value;
					_htProperties.Remove(key);
				}
			}
			_sksCodes.Clear();
			foreach (DictionaryEntry de in sl)
			{
				_sksCodes.Add((string)de.Value);
			}
		}
	}
}
