/*
 * Fills one list-view row for a family member shown as a sibling, matching columns by lower-cased
 * header text. The "indkaldes sammen" column starts blank and false. Any header the switch does
 * not know gets "?", so every column receives exactly one text and one object.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using log4net;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.CybeTor.FamilyMember.DL;

namespace PrireRel.CybeTor.Booking.UI
{
    /// <summary>
    /// Displays selected String properties on list control
    /// </summary>
    public class SiblingListViewFormat : ListViewFormat
    {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Populates item
        /// </summary>
        /// <param name="CLVI"></param>
        public override void Populate(CleverListViewItem CLVI)
        {
            // The Tag must hold a FamilyMemberObject, otherwise the cast throws.
            var DataItem = (FamilyMemberObject)CLVI.Tag;

            var Strings = new List<String>();
            var Objects = new List<object>();

            // The RelationId is formatted once, and the result is shared by the CPR / ID column's
            // text and object.
            string cpr = Formatter.MassageCPRString(DataItem.RelationId);

            foreach (var header in ColumnHeaders)
            {
                switch (header.Text.ToLower())
                {
                    case "indkaldes sammen":
                        Strings.Add(" ");
                        Objects.Add(false);
                        break;
                    case "cpr / id":
                        Strings.Add(cpr);
                        Objects.Add(cpr);
                        break;
                    case "fornavn":
                        Strings.Add(DataItem.FirstName);
                        Objects.Add(DataItem.FirstName);
                        break;
                    case "efternavn":
                        Strings.Add(DataItem.LastName);
                        Objects.Add(DataItem.LastName);
                        break;
                    // Filling unknown columns with "?" keeps both lists the same length as
                    // ColumnHeaders.
                    default:
                        Strings.Add("?");
                        Objects.Add("?");
                        break;
                }
            }

            CLVI.Populate(Strings, Objects);
        }
    }
}
