using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace PrireRel.NemSMS.BM
{
    /// <summary>
    /// List helpers used around the NemSMS and mass-booking windows.
    /// </summary>
    public static class NemSMSUtils
    {
        /// <summary>
        /// The items of a plain list (e.g. a list view's selected data objects) as a typed list.
        /// </summary>
        public static List<T> ToList<T>(IEnumerable items)
        {
            List<T> list = new List<T>();
            foreach (object item in items)
            {
                list.Add((T)item);
            }
            return list;
        }

        /// <summary>
        /// True for a missing list and for a list without items.
        /// </summary>
        public static bool IsNullOrEmpty<T>(IEnumerable<T> items)
        {
            return items == null || !items.Any();
        }
    }
}
