using System;
using System.Reflection;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom
{
    /// <summary>
    /// Fills test data for the EDI letter classes.
    /// </summary>
    public static class MedComTestHelper
    {
        /// <summary>
        /// This method find all empty string properties in a class or class instance
        /// and sets each of them to the Name of the property.
        /// </summary>
        /// <param name="t">The Type of the instance to analyse</param>
        /// <param name="instance">The instance of Class for which to find empty properties</param>
        /// <returns>
        /// Always TRUE.
        /// </returns>
        public static bool FillProperties(Type t, Object instance)
        {
            // Sets only properties that are null, not empty ones. Every property must be a
            // writable string, or the cast or SetValue throws.
            foreach (PropertyInfo property in t.GetProperties())
            {
                string val = (string)property.GetValue(instance, null);
                if (property.GetValue(instance, null) == null)
                {
                    property.SetValue(instance, property.Name, null);
                }
            }

            return true;
        }
    }
}
