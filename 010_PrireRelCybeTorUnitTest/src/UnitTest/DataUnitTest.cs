/*
 * Checks data object classes by reflection: the assembly scan picks the types,
 * GenericDataObjectTest builds each one and round-trips a sample value through every database
 * field property, and SampleValue supplies those values by type.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using NUnit.Framework;
using PrireRel.Data;

namespace PrireRel.UnitTest
{
    /// <summary>
    /// The generic data object checks: a data object can be made, names its entity and keys, keeps
    /// what each database field property is given under that field's name, and clones to its own type.
    /// </summary>
    public static class DataUnitTest
    {
        /// <summary>
        /// Runs GenericDataObjectTest on every concrete data object class of the assembly but the
        /// given exceptions.
        /// </summary>
        public static void CheckAllDataObjectsInAssembly(Assembly assembly, List<Type> exceptions)
        {
            foreach (Type type in assembly.GetTypes())
            {
                // Abstract subtypes are skipped because CreateInstance cannot build them.
                if (typeof(DataObject).IsAssignableFrom(type) && !type.IsAbstract && !exceptions.Contains(type))
                {
                    GenericDataObjectTest(type);
                }
            }
        }

        public static void GenericDataObjectTest(Type type)
        {
            // Needs a public parameterless constructor; without one CreateInstance throws and the
            // test fails for that type.
            DataObject dataObject = (DataObject)Activator.CreateInstance(type);
            Assert.IsNotEmpty(dataObject.EntityTag(), "{0} has no entity tag", type.Name);
            Assert.IsNotNull(dataObject.KeyTags, "{0} has no key tags", type.Name);

            foreach (PropertyInfo property in type.GetProperties(BindingFlags.Public | BindingFlags.Instance))
            {
                DataObject.DatabaseFieldAttribute field = (DataObject.DatabaseFieldAttribute)Attribute.GetCustomAttribute(property, typeof(DataObject.DatabaseFieldAttribute));
                object value = SampleValue(property.PropertyType);
                // A property is passed over, not failed, if it lacks the attribute, has a type
                // SampleValue does not know, or lacks a getter or setter.
                if (field == null || value == null || !property.CanRead || !property.CanWrite)
                {
                    continue;
                }
                property.SetValue(dataObject, value, null);
                Assert.AreEqual(value, property.GetValue(dataObject, null), "{0}.{1} does not give back what it was given", type.Name, property.Name);
                // The field name, not the property name, must be a key of Items, so a setter that
                // stores under another name fails here.
                Assert.IsTrue(dataObject.Items.ContainsKey(field.FieldName), "{0}.{1} is not kept under its field name {2}", type.Name, property.Name, field.FieldName);
            }

            Assert.AreEqual(type, dataObject.Clone().GetType(), "{0} clones to another type", type.Name);
        }

        private static object SampleValue(Type type)
        {
            // Nullable types are unwrapped, so an int? property gets the boxed 42, which SetValue
            // accepts for int?.
            Type valueType = Nullable.GetUnderlyingType(type) ?? type;
            if (valueType == typeof(string)) return "test";
            if (valueType == typeof(int)) return 42;
            if (valueType == typeof(long)) return 42L;
            if (valueType == typeof(bool)) return true;
            if (valueType == typeof(double)) return 4.2;
            if (valueType == typeof(decimal)) return 4.2m;
            if (valueType == typeof(DateTime)) return new DateTime(2010, 5, 6, 7, 8, 9);
            // Any other type, such as an enum or a byte array, gives null, and its property goes
            // untested.
            return null;
        }
    }
}
