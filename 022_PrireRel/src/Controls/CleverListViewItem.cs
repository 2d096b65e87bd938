/*
 * Builds a list row from any object and fills its cells from value lists. The constructor puts the
 * object in Tag, and for a DataObject it uses UniqueKey as the item Name. Each Populate overload
 * copies its arguments into ArrayLists and ends in Populate(ArrayList), which writes the first
 * value to Text and appends the rest as subitems. The paired overload also stores SortValues, and
 * the styled overload gives each subitem its own font and colours.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.Drawing;
using PrireRel.Data;
using DataObject = PrireRel.Data.DataObject;

namespace PrireRel.Controls
{
    public class CleverListViewItem : ListViewItem
    {
        /// <summary>
        /// Holds one entry per display value, in the same order. The paired Populate overloads fill
        /// it; otherwise it stays null until ListViewFormat fills it from the subitem texts.
        /// </summary>
        public Object[] SortValues;

        public CleverListViewItem(object ObjectToTag)
            : base()
        {
            this.Tag = ObjectToTag;

            if (typeof(DataObject).IsAssignableFrom(ObjectToTag.GetType()))
                this.Name = ((DataObject)ObjectToTag).UniqueKey;
        }

        public void Populate(List<string> DisplayValues, List<Object> SortValues, List<SubItemStyle> SubItemStyles)
        {
            // Styles pair with display values index by index, so a null list or a count mismatch
            // throws before anything is written.
            if (SubItemStyles == null || DisplayValues.Count != SubItemStyles.Count)
            {
                throw new Exception("CleverlistviewItem, DisplayValues.count must match SubItemStyles.count!!!");
            }

            Populate(DisplayValues, SortValues);

            // While item-wide styling is on, the item's own font and colours override every
            // subitem, and the settings below would have no effect.
            this.UseItemStyleForSubItems = false;

            foreach (ListViewSubItem lvsi in this.SubItems)
            {
                lvsi.Font = this.Font;
            }

            // SubItems[0] is the Text cell, so display value i maps to SubItems[i]. A null style
            // falls back to the item's own colours.
            for (int i = 0; i < DisplayValues.Count; i++)
            {
                ListViewSubItem lvsi = this.SubItems[i];
                if (SubItemStyles[i] != null)
                {
                    lvsi.ForeColor = SubItemStyles[i].ForeColor;
                    lvsi.BackColor = SubItemStyles[i].BackColor;
                }
                else
                {
                    lvsi.ForeColor = this.ForeColor;
                    lvsi.BackColor = this.BackColor;
                }
            }
        }

        public void Populate(ArrayList DisplayValues, object[] SortedValues)
        {
            ArrayList SortedArray = new ArrayList(SortedValues);

            this.Populate(DisplayValues, SortedArray);
        }

        public void Populate(String[] DisplayValues, ArrayList SortedValues)
        {
            ArrayList Values = new ArrayList(DisplayValues);

            this.Populate(Values, SortedValues);
        }

        public void Populate(String[] DisplayValues, Object[] SortedValues)
        {
            ArrayList Values = new ArrayList(DisplayValues);
            ArrayList SortedArray = new ArrayList(SortedValues);

            this.Populate(Values, SortedArray);
        }

        public void Populate(List<String> DisplayValues, List<Object> SortedValues)
        {
            ArrayList Values = new ArrayList(DisplayValues.ToArray());
            ArrayList SortedArray = new ArrayList(SortedValues.ToArray());

            this.Populate(Values, SortedArray);
        }

        public void Populate(String[] DisplayValues)
        {
            ArrayList Values = new ArrayList(DisplayValues);
            this.Populate(Values);
        }

        public void Populate(List<String> DisplayValues)
        {
            ArrayList Values = new ArrayList(DisplayValues.ToArray());
            this.Populate(Values);
        }

        /// <summary>
        /// Appends rather than replaces, so the item's subitems must be cleared first. For example,
        /// {"A", null, 5} gives Text "A" and subitems "" and "5".
        /// </summary>
        public void Populate(ArrayList DisplayValues)
        {
            if (DisplayValues.Count == 0)
                throw new ApplicationException("Unable to populate listviewitem with 0 displayvalues, check your listviewformat!");

            // the first one (text)
            if (DisplayValues[0] != null)
                this.Text = DisplayValues[0].ToString();
            else
                this.Text = "";
            // This edits the list it is given. The wrapping overloads pass a fresh copy, but a
            // direct caller's ArrayList loses its first element.
            DisplayValues.RemoveAt(0);

            // other display items
            if (DisplayValues.Count == 0)
                return;

            foreach (Object ToDisplay in DisplayValues)
            {
                if (ToDisplay == null)
                    this.SubItems.Add("");
                else
                    this.SubItems.Add(ToDisplay.ToString());
            }
        }

        public void Populate(ArrayList DisplayValues, ArrayList SortedValues)
        {
            // The counts are checked before the removal inside Populate(ArrayList), so both lists
            // must hold the full set, Text value included.
            if (DisplayValues.Count != SortedValues.Count)
            {
                throw new Exception("CleverlistviewItem, DisplayValues.count must match SortedValues.count!!!");
            }

            this.Populate(DisplayValues);
            SortValues = (Object[])SortedValues.ToArray(typeof(object));
        }
    }
}
