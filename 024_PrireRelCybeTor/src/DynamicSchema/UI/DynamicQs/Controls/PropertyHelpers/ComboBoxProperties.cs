/*
 * Holds the settings of a combo box control, including a fixed item list kept outside the
 * inherited property table. When properties are loaded, the PropertiesInitialized handler moves
 * the numbered Item entries from the table into Items in numeric order. ToXML writes them back
 * under the same numbered names, so the list survives a save and load. When a lookup type is set,
 * the list is left out of the XML.
 */
using System;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.Designer;
using System.Collections;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Summary description for ComboBoxProperties.
	/// </summary>
	public class ComboBoxProperties : PropertyBase
	{
		public ComboBoxProperties()
		{
            // Subscribing here makes the item conversion run each time InitProperties finishes
            // copying loaded values.
            PropertiesInitialized += new EventHandler(ComboBoxProperties_PropertiesInitialized);
		}
        [Description("The SKS Code associated with the control"), Category("Data"),
        Editor(typeof(SKSEditor), typeof(UITypeEditor))]
        public string SKSCode
        {
            get { return GetStringValue("SKSCode", ""); }
            set { SetObjectValue("SKSCode", value); }
        }

        [Description("The LookupType (SKS Code) associated with the control"), Category("Data")]
        public string LookupType
        {
            get { return GetStringValue("LookupType", ""); }
            set { SetObjectValue("LookupType", value); }
        }

        [Description("The validation rule associated with the control"), Category("Validation")]
        public ComboValidators ValidationRules
        {
            get { return (ComboValidators)GetEnumValue("ValidationRules", ComboValidators.None.ToString(), typeof(ComboValidators)); }
            set { SetObjectValue("ValidationRules", value); }
        }

        public SortOrder SortOrder
        {
            get { return (SortOrder)GetEnumValue("SortOrder", SortOrder.None.ToString(), typeof(SortOrder)); }
            set { SetObjectValue("SortOrder", value); }
        }


        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
        Editor("System.Windows.Forms.Design.StringCollectionEditor, System.Design, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", "System.Drawing.Design.UITypeEditor, System.Drawing, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public StringCollection Items 
        { 
            // There is only a getter, so editors change the list in place. The items never enter
            // _htProperties, so base.ToXML does not write them.
            get { return _items; } 
        }

        private StringCollection _items = new StringCollection();

           
        [Description("The Width of the control"), Category("Data")]
        public string Width
        {
            get { return GetStringValue("Width", ""); }
            set { SetObjectValue("Width", value); }
        }

        public override string ToXML()
        {
            string rtn = base.ToXML();
            // fixed list
            if (this.LookupType != null && this.LookupType!="")
            {
                return rtn;
            }   
	        
            // Numbering starts at 1 to match the keys the load handler parses: three items become
            // Item1, Item2 and Item3.
            int itemIndex = 1;
            if (this.Items.Count > 0)
            {
                foreach (string str in _items)
                {
                    rtn += FormatXMLProperty("Item" + itemIndex.ToString(), str);
                    itemIndex++;
                }
            }

            return rtn;
        }

        private void ComboBoxProperties_PropertiesInitialized(object sender, EventArgs e)
        {
            try
			{
				// convert inline properities name i.e.  Item1, Item2 to Items[0], Items[1]
				SortedList sl = new SortedList();
				ArrayList itemKeys = new ArrayList();
				foreach (DictionaryEntry de in this._htProperties)
				{
					string key = (string)de.Key;
					if (key.StartsWith("Item"))
					{
						string subkey = key.Substring(4);
						subkey = subkey.Trim();
						try
						{
							// The SortedList orders by the parsed integer, so Item10 comes after
							// Item2 rather than after Item1. A suffix that is not a number, or
							// that repeats an earlier number after trimming, makes Parse or Add
							// throw. That key is then logged and stays in the table.
							sl.Add(Int32.Parse(subkey), de.Value);
							itemKeys.Add(key);
						}
						catch (Exception exp)
						{
							Console.Write(exp);
						}
					}
				}
				// Keys are removed only after the loop, because changing the Hashtable while it is
				// being enumerated would throw.
				foreach (string itemKey in itemKeys)
				{
					this._htProperties.Remove(itemKey);
				}
				foreach (DictionaryEntry de in sl)
				{
					_items.Add((string)de.Value);
				}
			}catch(Exception exp){
				Console.Write(exp);
			}
        }
	}
}
