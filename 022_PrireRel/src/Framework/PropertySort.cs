/*
 * Comparers that order objects by one named public property read through reflection. There is a
 * generic Comparer<T> form and a non-generic IComparer form, and both follow the same rules. Null
 * values sort before non-null ones, and string, int and DateTime values are compared with their
 * own CompareTo. Any other property type makes the pair compare as equal.
 */
using System;
using System.Collections;
using System.Reflection;

namespace PrireRel.Framework
{
    public class PropertySort<T> : System.Collections.Generic.Comparer<T>
    {
        private string propertyName; 

        public PropertySort(string propertyName) : base()
        {
            this.propertyName = propertyName; 
        }

        public override int Compare(T x, T y)
        {
            // The property is looked up on x's runtime type and then read from y too, so both
            // objects must expose it.
            PropertyInfo property = x.GetType().GetProperty(propertyName);
            object value1 = property.GetValue(x, null);
            object value2 = property.GetValue(y, null);

            if (value1 == null && value2 == null)
                return 0; 

            if (value1 == null && value2 != null)
                return -1;

            if (value1 != null && value2 == null)
                return 1;

            // Both values are cast to value1's type, so they must share it; for example, ints 3
            // and 10 give -1.
            if (value1.GetType().Equals(typeof(string))) {
                string str1 = (string)value1;
                string str2 = (string)value2;
                return str1.CompareTo(str2);
            }else if (value1.GetType().Equals(typeof(int))) {
                    int int1 = (int)value1;
                    int int2 = (int)value2;
                    return int1.CompareTo(int2);
                }
            else  if (value1.GetType().Equals(typeof(DateTime))) {
                DateTime date1 = (DateTime)value1;
                DateTime date2 = (DateTime)value2;
                return date1.CompareTo(date2);
            }
        
            // Values of any type other than string, int or DateTime reach this line and count as
            // equal.
            return 0;
        }
    }
    public class PropertySort : IComparer
    {
        private string _PropName;

        public PropertySort(string PropName)
        {
            _PropName = PropName;
        }

        public virtual int Compare(object X, object Y)
        {
            // The same lookup rule as the generic version applies: the property comes from X's
            // runtime type and is read from both objects.
            PropertyInfo prop = X.GetType().GetProperty(_PropName);
            object val1 = prop.GetValue(X, null);
            object val2 = prop.GetValue(Y, null);

            if (val1 == null && val2 == null) 
               return 0;

            if (val1 == null && val2 != null)
                return -1;

            if (val1 != null && val2 == null)
                return 1;


            if (val1.GetType().Equals(typeof(string))) {
                string str1 = (string)val1;
                string str2 = (string)val2;
                return str1.CompareTo(str2);
            }else if (val1.GetType().Equals(typeof(int))) {
                int i1 = (int)val1;
                int i2 = (int)val2;
                return i1.CompareTo(i2);
            }
            else  if (val1.GetType().Equals(typeof(DateTime))) {
                DateTime d1 = (DateTime)val1;
                DateTime d2 = (DateTime)val2;
                return d1.CompareTo(d2);
            }
        
               return 0;
        }
    }
}
