/*
 * Fills Windows Forms list controls from any collection or from an enum type. Each shorter
 * Populate overload fills in defaults and passes on, ending at the overload that copies the
 * sequence into an ArrayList. That overload hands the list to Binder.Bind together with the
 * display and value property names, the sort settings, an optional wildcard item and an optional
 * comparer. The generic overload first turns an enum's members into description/value pairs and
 * then sends them through the same chain.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using log4net;
using System.Reflection;
using System.Windows.Forms;

namespace PrireRel.Framework
{
	/// <summary>
	/// Summary description for Populator.
	/// </summary>
	public class Populator
	{
        //the Logger for this class
        private static ILog log =
            LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        // static functions, because this is a helper class
        public static void Populate(ListControl listControl, System.Collections.IEnumerable enumerable,
            string displayProperty, string valueProperty)
        {

            // pass on to the other populate
            Populate(listControl, enumerable, displayProperty, valueProperty, true, null, null);
        }

        /// <summary>
        /// Like the four-argument overload, with sorting on and no sort property, but it also
        /// passes a wildcard object on.
        /// </summary>
        public static void Populate(ListControl listControl, System.Collections.IEnumerable enumerable,
            string displayProperty, string valueProperty, object wildCardObject)
        {

            // pass on to the other populate
            Populate(listControl, enumerable, displayProperty, valueProperty, true, null, wildCardObject);
        }

		public static void Populate(ListControl listControl, System.Collections.IEnumerable enumerable, 
            string displayProperty, string valueProperty, bool sort, string sortProperty)
		{

			// pass on to the other populate
			Populate(listControl, enumerable, displayProperty, valueProperty, sort, sortProperty, null);
		}

        public static void Populate(ListControl control, System.Collections.IEnumerable enumerable,
            string displayProperty, string valueProperty, bool sort, string sortProperty, object wildCardObject )
        {
            Populate(control, enumerable, displayProperty, valueProperty, sort, sortProperty, wildCardObject, null);
        }


        public static void Populate(ListControl listControl, System.Collections.IEnumerable enumerable, 
            string displayProperty, string valueProperty, bool sort, string sortProperty, object wildCardObject, IComparer AlternativeComparer)
		{
			
			// The sequence is copied so Binder always receives a list, and a null enumerable gives
			// an empty list instead of an error.
			ArrayList list = new ArrayList();
			
			// it is no problem if the enumerable is null
			if (enumerable != null)
			{
				// convert to an arraylist
				foreach(object obj in enumerable)
				{
					list.Add(obj);
				}
			}

            // do databinding
            Binder.Bind(listControl, list, displayProperty, valueProperty, sort, sortProperty, wildCardObject,  AlternativeComparer);
		}

        public static void Populate<T>(ListControl listControl, bool sortByDescription = false) where T : struct, IConvertible
        {
            // The struct, IConvertible constraint still admits non-enum types such as int, so the
            // enum check has to happen at runtime.
            if (!typeof(T).IsEnum)
            {
                throw new System.ArgumentException("T must be an enumerated type");
            }

            // Every member of T must carry a DescriptionAttribute, because its Description is read
            // without a null check. Items are ordered by their underlying enum value.
            var aList = Enum.GetValues(typeof(T))
                .Cast<Enum>()
                .Select(value => new
                {
                    Description = (Attribute.GetCustomAttribute(value.GetType().GetField(value.ToString()), typeof(System.ComponentModel.DescriptionAttribute)) as System.ComponentModel.DescriptionAttribute).Description,
                    value
                })
                .OrderBy(item => item.value)
                .ToList();

            // True goes through the overload that turns sorting on with no sort property, and
            // false turns sorting off so the enum-value order stands.
            if (sortByDescription)
            {
                Populate(listControl, aList, "Description", "Value");
            }
            else
            {
                Populate(listControl, aList, "Description", "Value", false, "");
            }
        }
    }
}
