using System;
using System.Collections;
using System.Collections.Generic;
using System.Xml;
using System.Reflection;
using NullableTypes;
using log4net;

/* Development instructions:
 * add databasefield tag to fields that require scaffolding to fill automatically.
 * the propertyname should be written as the fieldname denoted in the databasefield attribute.
 * */
namespace PrireRel.Data
{
    /// <summary>
    /// Helper class for caching property fields used by some DataObject classes
    /// </summary>
    public static class ReflectionCache
    {
        /// <summary>
        /// Clears the cache which normally doubles as the access point for data fields during runtime.
        /// This is used during the checkin of datasyncronization scripts, to make sure that new tables and fields that are added, are loaded properly.
        /// </summary>
        public static void ResetCache()
        {
            // Fresh instances are assigned instead of calling Clear, so the next lookup of each
            // type reflects again and picks up new fields.
            _PropertyTypes = new Dictionary<Type, Dictionary<string, PropertyInfo>>();
            _DataObjectFields = new Hashtable();
        }
        private static Dictionary<Type, Dictionary<string, PropertyInfo>> _PropertyTypes = new Dictionary<Type, Dictionary<string, PropertyInfo>>();
        private static Hashtable _DataObjectFields = new Hashtable();

        #region Meta cache

        /// <summary>
        /// Meant to populate the fieldwise cache from the xml node; currently leaves the cache unchanged.
        /// </summary>
        /// <param name="dataObjType">Dataobjecttype to populate in the cache</param>
        /// <param name="node">XML node containing fieldinfos from registry/cache</param>
        public static void GenerateFieldCacheFromXML(Type dataObjType, XmlNode node)
        {
            if (_DataObjectFields.ContainsKey(dataObjType))
            {
                //not smart to overwrite, since pre-refreshing this might be the only valid point of reference to the dataobj??
            }
        }

        #endregion


        #region Facade
        /// <summary>
        /// Returns the requested data type from a property in a dataobject
        /// </summary>
        /// <param name="dataObjectType">Dataobject you want the propertytype from</param>
        /// <param name="fieldName">The scaffold/field based fieldname you want to get the type of</param>
        /// <returns>A Type that is also a Type going right into reflection</returns>
        public static Type GetType(Type dataObjectType, string fieldName)
        {
            if (!_PropertyTypes.ContainsKey(dataObjectType))
                Reflect(dataObjectType);

            // The key is the field name from DatabaseFieldAttribute, not the property name. An
            // unknown field returns null rather than throwing.
            Dictionary<string, PropertyInfo> dict = _PropertyTypes[dataObjectType];
            if (!dict.ContainsKey(fieldName))
                return null;

            return dict[fieldName].PropertyType;
        }

        /// <summary>
        /// A null value becomes the type's empty state. Nullable wrappers get Null, bool gets
        /// false, int gets 0, DateTime gets MinValue, and List types get a new empty list.
        /// </summary>
        private static void SetNull(DataObject dataObj, PropertyInfo pi, string fieldName)
        {
            if (pi.PropertyType.Equals(typeof(NullableInt32)))
                pi.SetValue(dataObj, NullableInt32.Null, null);
            else if (pi.PropertyType.Equals(typeof(NullableBoolean)))
                pi.SetValue(dataObj, NullableBoolean.Null, null);
            else if (pi.PropertyType.Equals(typeof(NullableDouble)))
                pi.SetValue(dataObj, NullableDouble.Null, null);
            else if (pi.PropertyType.Equals(typeof(NullableDateTime)))
                pi.SetValue(dataObj, NullableDateTime.Null, null);
            //Framework types
            else if (pi.PropertyType.Equals(typeof(bool)))
                pi.SetValue(dataObj, false, null);
            else if (pi.PropertyType.Equals(typeof(int)))
                pi.SetValue(dataObj, 0, null);
            else if (pi.PropertyType.Equals(typeof(double)))
                pi.SetValue(dataObj, 0, null);
            else if (pi.PropertyType.Equals(typeof(DateTime)))
                pi.SetValue(dataObj, DateTime.MinValue, null);
            else if (pi.PropertyType.Equals(typeof(string)))
                pi.SetValue(dataObj, null, null);
            else if (pi.PropertyType.FullName.Contains("System.Collections.Generic.List"))
                pi.SetValue(dataObj, Activator.CreateInstance(pi.PropertyType), null);
            else //Maybe not smart in all cases..?
                pi.SetValue(dataObj, null, null);
        }

        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// The branch is chosen by property type together with the runtime type of the value, and
        /// the first match wins. Pairs not listed here fall through to a direct SetValue, and when
        /// that fails the value is stored in Items instead.
        /// </summary>
        private static void SetSomething(DataObject dataObj, PropertyInfo pi, string fieldName, object value)
        {
            if (pi.PropertyType.Equals(typeof(int))
                    && value.GetType().Equals(typeof(string)))
            {//NULL cannot be passed from the service as an int, as it would not be backwards compatible.
                // For a non-nullable int property an empty string maps to -1 as a sentinel, since
                // such a property cannot hold null.
                if(value.ToString().Equals(""))
                {
                    pi.SetValue(dataObj, -1, null);
                    if (log.IsDebugEnabled)
                    {
                        log.Debug("Empty string detected in a server response for an int property that do not support null, please change the client bean to \"int?\".");
                        log.Debug("(this is perfectly normal for the old journalentrymanager, as it on a Create command returns a partial filled out response that we normally just ignore...)");
                        log.Debug("The property will forcefully be set to -1");
                        log.Debug("Dataobject : "+dataObj.GetType().Name);
                        log.Debug("Server field : "+fieldName);
                        log.Debug("Property : "+pi.Name);
                    }
                }
                else
                {
                    pi.SetValue(dataObj, int.Parse(value.ToString()), null);                    
                }
            }
            else if(pi.PropertyType.Equals(typeof(long))
                    && value.GetType().Equals(typeof(string)))
            {//NULL cannot be passed from the service as a long, as it would not be backwards compatible.
                if("".Equals((string)value))
                {
                    // This boxes an int -1. SetValue on a long property does not widen it and
                    // throws ArgumentException.
                    pi.SetValue(dataObj, -1, null);
                    if (log.IsDebugEnabled)
                    {
                        log.Debug("Empty string detected in a server response for an long property that do not support null, please change the client bean to \"long?\".");
                        log.Debug("The property will forcefully be set to -1");
                        log.Debug("Dataobject : "+dataObj.GetType().Name);
                        log.Debug("Server field : "+fieldName);
                        log.Debug("Property : "+pi.Name);
                    }
                }
                else
                {
                    pi.SetValue(dataObj, long.Parse(value.ToString()), null);                    
                }
            }
            else if (pi.PropertyType.Equals(typeof(int?))
                    && value.GetType().Equals(typeof(string)))
            {
                if(((String)value).Equals(""))
                {
                    pi.SetValue(dataObj, null, null);
                }
                else
                {
                    pi.SetValue(dataObj, int.Parse(value.ToString()), null);
                }
            }
            else if (pi.PropertyType.Equals(typeof(bool))
                    && value.GetType().Equals(typeof(int)))
            {
                int i = (int)value;
                if (i == 1) pi.SetValue(dataObj, true, null);
                else pi.SetValue(dataObj, false, null);
            }
            else if (pi.PropertyType.Equals(typeof(bool?))
                    && value.GetType().Equals(typeof(int)))
            {
                int i = (int)value;
                if (i == 1) pi.SetValue(dataObj, true, null);
                else pi.SetValue(dataObj, false, null);
            }
            else if (pi.PropertyType.Equals(typeof(bool))
                    && value.GetType().Equals(typeof(string)))
            {
                string s = (string)value;
                // The value's runtime type is string here, so s is never null. Only exactly "1" or
                // "True" give true; "true" and "0" give false.
                if (s == null)
                    pi.SetValue(dataObj, false, null);
                else if (s.Equals("1") || s.Equals("True"))
                    pi.SetValue(dataObj, true, null);
                else
                {
                    pi.SetValue(dataObj, false, null);
                }
            }
            else if (pi.PropertyType.Equals(typeof(bool?))
                    && value.GetType().Equals(typeof(string)))
            {
                string s = (string)value;
                if (s == null)
                    pi.SetValue(dataObj, false, null);
                else if (s.Equals("1") || s.Equals("True"))
                    pi.SetValue(dataObj, true, null);
                else
                {
                    pi.SetValue(dataObj, false, null);
                }
            }
            else if (pi.PropertyType.Equals(typeof(NullableInt32))
                    && value.GetType().Equals(typeof(int)))
            {
                pi.SetValue(dataObj, new NullableInt32((int)value), null);
            }
            else if (pi.PropertyType.Equals(typeof(NullableDateTime))
                    && value.GetType().Equals(typeof(DateTime)))
            {
                pi.SetValue(dataObj, new NullableDateTime((DateTime)value), null);
            }
            else if (pi.PropertyType.Equals(typeof(NullableDouble))
                    && value.GetType().Equals(typeof(double)))
            {
                pi.SetValue(dataObj, new NullableDouble((double)value), null);
            }
            else if (pi.PropertyType.Equals(typeof(NullableBoolean))
                 && value.GetType().Equals(typeof(bool)))
            {
                pi.SetValue(dataObj, new NullableBoolean((bool)value), null);
            }
            else if (pi.PropertyType.Equals(typeof(string))
                 && value.GetType().Equals(typeof(int)))
            {
                pi.SetValue(dataObj, value.ToString(), null);
            }
            else if (pi.PropertyType.Equals(typeof(NullableBoolean))
                    && value.GetType().Equals(typeof(int)))
            {
                int i = (int)value;
                if (i == 1) pi.SetValue(dataObj, NullableBoolean.True, null);
                else pi.SetValue(dataObj, NullableBoolean.False, null);
            }
            else if (pi.PropertyType.Equals(typeof(NullableBoolean))
                    && value.GetType().Equals(typeof(string)))
            {
                string s = (string)value;
                if (s == null)
                    pi.SetValue(dataObj, NullableBoolean.False, null);
                else if (s.Equals("1") || s.Equals("True"))
                    pi.SetValue(dataObj, NullableBoolean.True, null);
                else
                {
                    pi.SetValue(dataObj, NullableBoolean.False, null);
                }
            }
            else if (  (pi.PropertyType!=null
                        && (pi.PropertyType.BaseType != null)
                        && 
                       (pi.PropertyType.BaseType == typeof(System.Enum))
                       )
                    && value is string)
            {
                //it may be that we get integers back from the server and have to process them as enumerations.
                int intVal;
                // A numeric string for an int-backed enum is stored as a boxed int through
                // SetValue. Any other string is resolved by name with Enum.Parse, which throws on
                // an unknown name.
                if (typeof(int).Equals(Enum.GetUnderlyingType(pi.PropertyType))
                    && int.TryParse(value as string, out intVal))
                {
                    pi.SetValue(dataObj, intVal, null);
                }
                else
                {
                    pi.SetValue(dataObj, Enum.Parse(pi.PropertyType, value as string), null);
                }
            }
            else if (  pi.PropertyType.IsGenericType 
                && pi.PropertyType.GetGenericTypeDefinition() == typeof(Nullable<>)
                    && (pi.PropertyType.GetGenericArguments().Length != 0)
                    && (pi.PropertyType.GetGenericArguments()[0].BaseType == typeof(System.Enum))
                    )
            {//nullable enum
                pi.SetValue(dataObj, Enum.Parse(pi.PropertyType.GetGenericArguments()[0], value.ToString()), null);
            }
            else
            {
                try
                {
                    pi.SetValue(dataObj, value, null);
                }
                catch (Exception e)
                {
                    // If the property rejects the value, the raw value is kept in Items under the
                    // field name so it is not lost.
                    dataObj.Items[fieldName] = value; //Same thing as add, but overwrites

                    //Check if we can get the property info first
                    if (log.IsWarnEnabled)
                    {
                        log.Warn("Reflection cache failed to set value properly.", e);
                        // Each detail is logged in its own try block, so one failing accessor does
                        // not stop the rest of the diagnostics.
                        try
                        {
                            log.Warn(("dataobj:" + dataObj.GetType().Name));
                        }
                        catch
                        {
                            log.Warn("Extended log info failed to log GetType");
                        }

                        try
                        {
                            log.Warn(("dataobj unique key:" + dataObj.UniqueKey));
                        }
                        catch
                        {
                            log.Warn("Extended log info failed to log unique key");
                        }

                        try
                        {
                            log.Warn(("val type:" + value.GetType()));
                        }
                        catch
                        {
                            log.Warn("Extended log info failed to log val type");
                        }

                        try
                        {
                            log.Warn(("val:" + value.ToString()));
                        }
                        catch
                        {
                            log.Warn("Extended log info failed to log val");
                        }

                        try
                        {
                            log.Warn(("pi.name:" + pi.Name));
                        }
                        catch
                        {
                            log.Warn("Extended log info failed to log pi.name");
                        }

                        try
                        {
                            log.Warn(("pi return type:" + pi.GetGetMethod().ReturnType.Name));
                        }
                        catch
                        {
                            log.Warn("Extended log info failed to log pi return");
                        }
                    }
                }
            }

        }

        /// <summary>
        /// Sets value to the designated propertyname that is associated with the fieldname provided.
        /// </summary>
        /// <param name="dataObj">Dataobject to use</param>
        /// <param name="fieldName">Fieldname provided</param>
        /// <param name="value">A valid value for the property to apply.</param>
        public static void SetValue(DataObject dataObj, string fieldName, object value)
        {
            Type dataObjType = dataObj.GetType();
            if (!_PropertyTypes.ContainsKey(dataObjType))
                Reflect(dataObjType);

            Dictionary<string, PropertyInfo> dict = _PropertyTypes[dataObjType];
            // Fields that have no attributed property are stored in Items, overwriting any
            // previous value.
            if (dict.ContainsKey(fieldName))
            {
                PropertyInfo pi = dict[fieldName];
                if (value == null) // a provided value was null so set the property to null
                {
                    SetNull(dataObj, pi, fieldName);
                }
                else
                {
                    SetSomething(dataObj, pi, fieldName, value);
                }
            }
            else
            {
                //PERSONALLIST - should always just add to the hashtable, and then return.
                dataObj.Items[fieldName] = value; //Same thing as add, but overwrites
            }
        }

        /// <summary>
        /// Returns type from the dataobject and fieldname. Extracts datatype from the propertytype of the given fieldname from the given dataobject
        /// </summary>
        /// <param name="dObj">Input, the dataobject to use in order to find the datatype.</param>
        /// <param name="fieldName">Some fieldname, from the dataobject provided.</param>
        /// <returns>Returns a type that the fieldname provided uses in the dataobject provided.</returns>
        public static Type GetType(DataObject dObj, string fieldName)
        {
            return GetType(dObj.GetType(), fieldName);
        }

        /// <summary>
        /// Maps each DatabaseFieldAttribute field name to its public property. Only the first
        /// attribute on a property counts, and only attributed properties are included.
        /// </summary>
        private static void Reflect(Type dataObjectType)
        {
            Dictionary<string, PropertyInfo> dict = new Dictionary<string, PropertyInfo>();
            PropertyInfo[] infos = dataObjectType.GetProperties();
            foreach (PropertyInfo pi in infos)
            {
                object[] attributes = pi.GetCustomAttributes(typeof(DataObject.DatabaseFieldAttribute), true);
                if (attributes.Length != 0)
                {
                    DataObject.DatabaseFieldAttribute dbfA =
                        attributes[0] as DataObject.DatabaseFieldAttribute;
                    try
                    {
                        // Two properties with the same field name make Add throw. The error is
                        // logged and rethrown, and the type is then not cached.
                        dict.Add(dbfA.FieldName, pi);
                    }
                    catch
                    {
                        //provide error info, then rethrow.
                        log.ErrorFormat("something went wrong when adding value to property {0}. Maybe the constant used is not the same for get/set and dbinfotag or maybe the property id dublicate with different name and same constant.", pi.Name);
                        throw;
                    }
                }
            }
            _PropertyTypes[dataObjectType] = dict;
        }
        #endregion
    }
}
