/*
 * Fills one row of the class search list from the ClassObject held in the row's Tag. For each
 * column header, matched by its lowercased caption, it adds a display string and a sort key in
 * step. Both lists end with one entry per column, in column order, before they are handed to
 * CLVI.Populate.
 */
using System;

using PrireRel.Controls;
using System.Collections.Generic;
using PrireRel.ObdeRa.Class.DL;

namespace PrireRel.ObdeRa.Class.UI.SearchClass {
    public class ClassSearchViewFormat : ListViewFormat {

        public ClassSearchViewFormat() {
        }

        #region P overrides
        public override void Populate(CleverListViewItem CLVI) {
            List<string> items = new List<string>();
            List<object> sorts = new List<object>();

            // Throws InvalidCastException if the row's Tag is not a ClassObject.
            ClassObject classObject = (ClassObject)CLVI.Tag;

            foreach (System.Windows.Forms.ColumnHeader ch in base.ColumnHeaders) {
                switch (ch.Text.ToLower()) {
                    case "id/beskrivelse":
                        items.Add(classObject.ClassIdentifier);
                        sorts.Add(classObject.ClassIdentifier);
                        break;
                    case "klassetrin":
                        items.Add(classObject.ClassLevel == ClassUIHelper.UNIONCLASS_CLASS_LEVEL ? "" : classObject.ClassLevel.ToString());
                        // Padding to ten digits makes text order match numeric order: 7 becomes
                        // "0000000007" and sorts before 12 as "0000000012", while the union level
                        // -10 sorts as blank.
                        sorts.Add(classObject.ClassLevel == ClassUIHelper.UNIONCLASS_CLASS_LEVEL ? "" : classObject.ClassLevel.ToString("0000000000"));
                        break;
                    case "spor":
                        // A branch of "-1" is shown and sorted as blank.
                        items.Add(classObject.ClassBranch.ToString() == "-1" ? "" : classObject.ClassBranch.ToString());
                        sorts.Add(classObject.ClassBranch.ToString() == "-1" ? "" : classObject.ClassBranch.ToString());
                        break;
                    case "skole":
                        items.Add(classObject.School);
                        sorts.Add(classObject.School);
                        break;
                    case "antal elever":
                        items.Add(classObject.NumberOfChildren.ToString());
                        // Sorted by the raw int, and the active column below by the raw bool, not
                        // by their text.
                        sorts.Add(classObject.NumberOfChildren);
                        break;
                    case "aktiv":
                        items.Add(classObject.IsActive ? "Ja" : "Nej");
                        sorts.Add(classObject.IsActive);
                        break;
                    default:
                        // Unrecognised captions still add a "?" pair, so values stay aligned with
                        // their columns.
                        items.Add("?");
                        sorts.Add("?");
                        break;
                }
            }

            CLVI.Populate(items, sorts);

        }
        #endregion
    }
}
