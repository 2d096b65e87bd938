/*
 * Fills one result-list row per group. The constructor loads the group type and status keyword
 * lists once. Populate then walks the view's column headers in order and produces one display
 * string and one object value per column from the group held in the item's Tag.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.General;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Group.UI;


namespace PrireRel.ObdeRa.Group.UI.SearchGroup
{
    public class GroupSearchViewFormat : ListViewFormat
    {
        /// <summary>
        /// Keyword list that turns a group's type code into its display text; it is loaded once per
        /// format instance and reused for every row.
        /// </summary>
        Keyword groupType;
        Keyword groupStatus;

        public GroupSearchViewFormat()
            : base()
        {
            groupType = DataManagerFactory.keywordManager.GetKeyword("groupType");
            groupStatus = DataManagerFactory.keywordManager.GetKeyword("groupStatus");
        }

        public override void Populate(CleverListViewItem CLVI)
        {
            List<string> values = new List<string>();
            List<object> objectValues = new List<object>();
            // The item's Tag must hold a GroupObject; any other tag type makes this cast throw.
            GroupObject Group = (GroupObject)CLVI.Tag;

            foreach (ColumnHeader item in this.ColumnHeaders)
            {
                // Header text is lower-cased before matching, so "Gruppe ID" and "gruppe id"
                // select the same case.
                switch (item.Text.ToLower())
                {
                    case "gruppe id":
                        values.Add(Group.Identifier);
                        objectValues.Add(Group.Identifier);
                        break;
                    case "navn":
                        values.Add(Group.Name);
                        objectValues.Add(Group.Name);
                        break;
                    case "type":
                        // The type value is turned into its string form and looked up in the
                        // keyword list, so the cell shows the keyword text rather than the raw
                        // code.
                        values.Add(groupType.GetItemText(Group.GroupType.ToString()));
                        objectValues.Add(groupType.GetItemText(Group.GroupType.ToString()));
                        break;
                    case "status":
                        values.Add(groupStatus.GetItemText(Group.Status.ToString()));
                        objectValues.Add(groupStatus.GetItemText(Group.Status.ToString()));
                        break;
                    // Unrecognised columns still get a "?" entry, so both lists stay as long as
                    // the header collection and each value lines up with its column.
                    default:
                        values.Add("?");
                        objectValues.Add("?");
                        break;
                }
            }

            CLVI.Populate(values, objectValues);
        }

    }
}
