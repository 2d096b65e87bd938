/*
 * Fills a list control from an ArrayList. The items are copied, optionally ordered by a caller's
 * comparer over whole items or by a property value read through reflection, and optionally given a
 * wildcard in front. The result is then bound with the given display and value members. GetValue
 * reads the sort key, and ComparisonComparer lets OrderBy use a comparison delegate.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace PrireRel.Framework
{
    /// <summary>
    /// Binds a list to a list control: sorted by a property (or a comparer), with an optional
    /// wildcard item first, showing displayProperty and keeping valueProperty as the value.
    /// </summary>
    public class Binder
    {
        public static void Bind(ListControl listControl, ArrayList list, string displayProperty, string valueProperty,
            bool sort, string sortProperty, object wildCardObject, IComparer AlternativeComparer)
        {
            List<object> items = list.Cast<object>().ToList();
            if (sort)
            {
                if (AlternativeComparer != null)
                {
                    // OrderBy sorts stably, so items the comparer ranks equal keep their order
                    // from the list.
                    items = items.OrderBy(item => item, new ComparisonComparer(AlternativeComparer.Compare)).ToList();
                }
                else
                {
                    // A null or empty sortProperty falls back to the shown property, so the list
                    // is ordered as the user reads it.
                    string property = string.IsNullOrEmpty(sortProperty) ? displayProperty : sortProperty;
                    items = items.OrderBy(item => GetValue(item, property), new ComparisonComparer(Comparer.Default.Compare)).ToList();
                }
            }
            if (wildCardObject != null)
            {
                // Inserted after sorting, so the wildcard stays first whatever its value.
                items.Insert(0, wildCardObject);
            }

            // Cleared first because setting ValueMember checks the member against the currently
            // bound items, which may be of another type.
            listControl.DataSource = null;
            listControl.DisplayMember = displayProperty;
            listControl.ValueMember = valueProperty;
            listControl.DataSource = new ArrayList(items);
        }

        private static object GetValue(object item, string property)
        {
            // A missing item, a missing name or a property the item's type lacks all give null,
            // which Comparer.Default sorts before any value.
            if (item == null || property == null)
            {
                return null;
            }
            System.Reflection.PropertyInfo info = item.GetType().GetProperty(property);
            return info == null ? null : info.GetValue(item, null);
        }

        private class ComparisonComparer : IComparer<object>
        {
            private readonly Comparison<object> comparison;

            public ComparisonComparer(Comparison<object> comparison)
            {
                this.comparison = comparison;
            }

            public int Compare(object x, object y)
            {
                return comparison(x, y);
            }
        }
    }
}
