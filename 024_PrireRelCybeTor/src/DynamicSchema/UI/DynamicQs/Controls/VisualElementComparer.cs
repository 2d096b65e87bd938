using System;
using System.Collections;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
    /// <summary>
    /// This class compares the Order of two VisualElements (question groups or questiondisplays presumably contained in a common container)
    /// available for Visual Group and Question and Group and Question to sort them
    /// </summary>
    public class VisualElementComparer : IComparer
    {
        public VisualElementComparer()
        {
        }

        #region IComparer Members

        public int Compare(object x, object y)
        {
            IComparable comparerX = null;
            IComparable comparerY = null;

            comparerX = VisualElementComparer.GetComparer(x);
            comparerY = VisualElementComparer.GetComparer(y);

            if (comparerX != null && comparerY != null)
            {
                // The arguments are swapped, so sorting puts the elements in descending order.
                return comparerY.CompareTo(comparerX);
            }
            else {
                // An element that is neither a GroupBox nor a QuestionItem, or whose Tag or
                // DQObject is null, compares equal to everything.
                return 0;
            }
        }

        /// <summary>
        /// return the Comparable interface handler for the visual element whose order we need to compare for sorting
        /// </summary>
        /// <returns>IComparable interface</returns>
        private static IComparable GetComparer(object x)
        {
            IComparable comparer = null;
            if (x is PrireRel.Controls.GroupBox)
            {
                // A GroupBox's Tag must be a Group. Any other type throws an InvalidCastException.
                comparer = (Group)((PrireRel.Controls.GroupBox)x).Tag;
            }
            else if (x is QuestionItem)
            {
                comparer = ((QuestionItem)x).DQObject;
            }
            return comparer;
        }
        #endregion
    }
}
