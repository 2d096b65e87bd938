/*
 * Holds one entity record whose field values live in an Items map, with typed getters that convert
 * the stored values into plain or nullable-wrapper results and fall back to defaults when a field
 * is missing or null. Stamp attaches a one-shot handler to the Items change event; the first
 * change after it stores a clone as OriginalDataObject. Clone copies the item map and gives a
 * non-empty ArrayList value its own list. Per-field attributes are kept in a dictionary under
 * lowercase field names, and the XML property renders the object through AbstractCommand.
 */
using System;
using System.Data;
using System.Reflection;
using System.Collections;
using System.Collections.Generic;
using System.Xml;

using log4net;

using PrireRel.Data.XMLCommands;
using NullableTypes;
using System.ComponentModel;
using PrireRel.Data.Interfaces;

namespace PrireRel.Data
{
    [Serializable]
    public abstract class DataObject : ICloneable, IEditableObject
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Stays null until a change occurs after Stamp; set once per stamp.
        /// </summary>
        private DataObject originalDataObject;

        private DataObjectItems items;

        public string ContainerItem;

        public const string PROPERTY_NAME_IS_EDITED = "IsEdited";

        /// <summary>
        /// Create a stamp to use when calculating changed items
        /// </summary>
        internal void Stamp()
        {
            // Each call adds one more subscription, and the handler removes one per change, so one
            // Stamp captures one change.
            items.ContentChanged += new EventHandler(items_ContentChanged);
        }

        /// <summary>
        /// Keeps a copy of the object as it was on the first change after the stamp
        /// </summary>
        private void items_ContentChanged(object sender, EventArgs e)
        {
            // Unsubscribes before cloning, so later changes do not overwrite the captured copy;
            // the clone reflects the items as they are when ContentChanged is raised.
            items.ContentChanged -= new EventHandler(items_ContentChanged);

            // set original
            originalDataObject = (DataObject)Clone();
        }

        public DataObject OriginalDataObject
        {
            get
            {
                return originalDataObject;
            }
        }

        public abstract string UniqueKey { get; set; }


        /// <summary>
        /// Returns the items contained in this dao
        /// </summary>
        public DataObjectItems Items
        {
            get
            {
                return items;
            }
        }

        
        /// <summary>
        /// The stamp handler is detached from the old items and not attached to the new map, so a
        /// pending Stamp is lost. Keys and values are copied as references.
        /// </summary>
        public void ReplaceItems(Hashtable newItems)
        {
            items.ContentChanged -= new EventHandler(items_ContentChanged);
            
            items = new DataObjectItems();

            foreach (object Item in newItems.Keys)
            {   
                items.Add(Item, newItems[Item]);
            }
        }

        /// <summary>
        /// Keys are lowercase field names, as AddAttribute stores them.
        /// </summary>
        public Dictionary<string, IPropertyAttribute[]> PropertyAttributes { get; private set; }

        public event EventHandler<DataObjectChangedEventArgs> Changed;

        /// <summary>
        /// Specifies a database field to sync a property to. Used in the generic DAO's to provide well-known put-get operations.
        /// </summary>
        [AttributeUsage(AttributeTargets.Property, Inherited = true, AllowMultiple = false)]
        public class DatabaseFieldAttribute : Attribute
        {
            public string FieldName
            {
                get
                {
                    return _FieldName;
                }
                set
                {
                    _FieldName = value;
                }
            }
            private string _FieldName = "";

            /// <summary>
            /// FieldName keeps the name exactly as given; an empty default applies only if the
            /// setter is never used.
            /// </summary>
            public DatabaseFieldAttribute(string DBFieldName)
            {
                FieldName = DBFieldName;
            }
        }

        public abstract string EntityTag();
        public abstract string[] KeyTags { get; }

        /// <summary>
        /// Both collections are created here, so Items and PropertyAttributes are never null on a
        /// new object.
        /// </summary>
        public DataObject()
        {
            this.PropertyAttributes = new Dictionary<string, IPropertyAttribute[]>();
            items = new DataObjectItems();
        }

        public void OnDataObjectChanged(DataObjectChangedEventArgs e)
        {
            if (this.Changed != null)
                this.Changed(this, e);
        }
        
        /// <summary>
        /// Activator.CreateInstance needs a public parameterless constructor on the runtime type
        /// and throws MissingMethodException without one.
        /// </summary>
        public virtual DataObject GetNewInstance()
        {
            return (DataObject)Activator.CreateInstance(this.GetType());
        }
        
        public Type ResolvePropertyType(string fieldName)
        {
            return ReflectionCache.GetType(this, fieldName);
        }

        public virtual DataObject GetChildObject(string ChildTagName)
        {
            return null;
        }
        
        /// <summary>
        /// The item map copy is shallow; afterwards each non-empty ArrayList value is replaced by a
        /// new list holding the same elements, so adding to the copy's list leaves the original's
        /// untouched. Empty ArrayLists, ArrayList subclasses and other reference values stay
        /// shared. PropertyAttributes, IsEdited, ContainerItem and the original snapshot are not
        /// copied.
        /// </summary>
        public virtual object Clone()
        {
            DataObject DO = this.GetNewInstance();
            DO.ReplaceItems((Hashtable)this.Items.Clone());
            // Keys are copied first so the loop does not enumerate Items.Keys while assigning into
            // Items.
            ArrayList keys = new ArrayList(DO.Items.Keys);

            foreach (object key in keys)
            {
                object o = DO.Items[key];
                if (o != null)
                    if (o.GetType().Equals(typeof(System.Collections.ArrayList)))
                    {
                        ArrayList list = (ArrayList)o;
                        if (list.Count != 0)
                        {
                            ArrayList copy = new ArrayList();
                            copy.AddRange(list.ToArray());
                            DO.Items[key] = copy;
                        }
                    }
            }
            return DO;
        }


        private bool _IsEdited = false;

        /// <summary>
        /// Only this property changes the flag; the edit methods below leave it untouched.
        /// </summary>
        public bool IsEdited
        {
            get { return _IsEdited; }
            set { _IsEdited = value; }
        }

        /// <summary>
        /// BeginEdit, EndEdit and CancelEdit do nothing, so CancelEdit restores no values.
        /// </summary>
        public void BeginEdit()
        {
        }
        public void EndEdit()
        {
        }
        public void CancelEdit()
        {
        }

        public XmlDocument XML
        {
            get
            {

                // Writes the object under a temporary dummy element, then moves that element's
                // inner XML into a new document, so the object's own element becomes the root.
                XmlDocument XMLDoc = new XmlDocument();
                XmlElement Element = (XmlElement)XMLDoc.AppendChild(XMLDoc.CreateElement("dummy"));
                List<DataObject> DOs = new List<DataObject>();
                DOs.Add(this);

                AbstractCommand AB = new AbstractCommand();

                AB.BuildObjectAsXml(DOs, Element);
                XmlDocument New = new XmlDocument();
                New.InnerXml = Element.InnerXml;
                return New;

            }
        }

        public void ClearExtendedProperties()
        {
            this.PropertyAttributes = new Dictionary<string, IPropertyAttribute[]>();
        }

        /// <summary>
        /// Field names are lowercased, so "Name" and "name" share one entry. Each call appends,
        /// duplicates included, and stores a new array instead of changing the old one.
        /// </summary>
        public void AddAttribute(string fieldName, IPropertyAttribute attribute)
        {
            List<IPropertyAttribute> newList;

            if (this.PropertyAttributes.ContainsKey(fieldName.ToLower())) 
            {
                newList = new List<IPropertyAttribute>(this.PropertyAttributes[fieldName.ToLower()]);
            }
            else 
            {
                newList = new List<IPropertyAttribute>();
            }

            newList.Add(attribute);

            //persist the change in the dictionary
            this.PropertyAttributes[fieldName.ToLower()] = newList.ToArray();
        }

        public void AddCompareAttribute(string fieldname, PropertyAttributes.CompareAttribute.Types type)
        {
            var ca = new PropertyAttributes.CompareAttribute(type);
            AddAttribute(fieldname, ca);
        }
        
        /// <summary>
        /// Stores a boxed bool, which GetItemBoolean and GetNullableBooleanField return directly.
        /// </summary>
        protected void SetField(string fieldName, bool boolValue)
        {
            Items[fieldName] = boolValue;
        }

        public void SetItem(string fieldName, object objectValue)
        {
            Items[fieldName] = objectValue;
        }

        /// <summary>
        /// Returns null for a missing field and for a null value, never an empty string.
        /// </summary>
        public string GetItemString(string name)
        {
            if (Items.ContainsKey(name))
            {
                object o = Items[name];
                if (o != null)
                {
                    return o.ToString();
                }
            }

            return null;
        }

        public bool GetBooleanField(string fieldName)
        {
            return GetItemBoolean(fieldName);
        }

        /// <summary>
        /// Only exact types count: true, "1" and 1 give true; "true", "0", a boxed long 1 and any
        /// other type give false, as do a missing field or a null value.
        /// </summary>
        public bool GetItemBoolean(string fieldName)
        {
            if (Items.ContainsKey(fieldName) == false)
            {
                return false;
            }
            if (Items[fieldName] == null)
            {
                return false;
            }

            object o = Items[fieldName];
            if (o.GetType().Equals(typeof(Boolean)))
                return (Boolean)Items[fieldName];
            if (o.GetType().Equals(typeof(String)))
            {
                string booleanValue = (string)Items[fieldName];
                if (booleanValue == "1")
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
            if (o.GetType().Equals(typeof(Int32)))
            {
                Int32 booleanValue = (Int32)Items[fieldName];
                if (booleanValue == 1)
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }

            return false;
        }


        public int GetItemNumber(string name)
        {
            return (this.GetItemInteger(name));
	    }
        /// <summary>
        /// First tries a direct unbox of a boxed int, then parses a string. Anything else falls to
        /// 0: a boxed long 5 fails both casts, a null value makes the unbox and int.Parse both
        /// throw, and "abc" fails to parse. "42" gives 42.
        /// </summary>
        public int GetItemInteger(string name)
        {
            int nbr;

            if (Items.ContainsKey(name))
            {
                try
                {
                    nbr = (int)Items[name];
                }
                catch
                {
                    try
                    {
                        nbr = int.Parse((string)Items[name]);
                    }
                    catch
                    {
                        nbr = 0;
                    }
                }
            }
            else
            {
                nbr = 0;
            }

            return nbr;
        }

        /// <summary>
        /// Only a boxed double is returned; a boxed int 3, a string or null all give 0, because the
        /// unbox throws and is caught.
        /// </summary>
        public double GetItemDouble(string name)
        {
            double dbl;

            if (Items.ContainsKey(name))
            {
                try
                {
                    dbl = (double)Items[name];
                }
                catch
                {
                    dbl = 0;
                }
            }
            else
            {
                dbl = 0;
            }

            return dbl;
        }

        public object GetItem(string name)
        {
            return Items[name];
        }


        /// <summary>
        /// Any non-null value that is not a boxed DateTime, including a NullableDateTime wrapper,
        /// makes the cast throw InvalidCastException.
        /// </summary>
        public DateTime? GetItemDateTime(string name)
        {
            if (Items[name] == null)
                return null;
            else
                return (DateTime)Items[name];
        }



        /// <summary>
        /// A missing or null field gives Null; a stored wrapper is returned as is, a bool maps to
        /// True or False, and an int maps 1 to True and anything else to False.
        /// </summary>
        protected NullableBoolean GetNullableBooleanField(string fieldName)
        {
            if (Items.ContainsKey(fieldName) == false)
            {
                return NullableBoolean.Null;
            }
            if (Items[fieldName] == null)
            {
                return NullableBoolean.Null;
            }

            if (Items[fieldName].GetType().Equals(typeof(NullableBoolean)))
                return (NullableBoolean)Items[fieldName];

            if (Items[fieldName].GetType().Equals(typeof(Boolean)))
            {
                bool x = (Boolean)Items[fieldName];
                if (x) return NullableBoolean.True; else return NullableBoolean.False;
            }

            if (Items[fieldName].GetType().Equals(typeof(bool?)))
            {
                bool? y = (bool?)Items[fieldName];
                if (y.HasValue)
                {
                    return y.Value ? NullableBoolean.True : NullableBoolean.False;
                }
                else return NullableBoolean.False;
            }
            if (Items[fieldName].GetType().Equals(typeof(Int32)))
            {
                int z = (int)Items[fieldName];
                if (z == 1) return NullableBoolean.True; else return NullableBoolean.False;
            }
            if (Items[fieldName].GetType().Equals(typeof(int?)))
            {
                int? z = (int?)Items[fieldName];
                if (z.HasValue == false) return NullableBoolean.False;
                else
                    if (z == 1) return NullableBoolean.True; else return NullableBoolean.False;
            }

            // Any other type, such as the string "1", reaches this unboxing cast, which throws;
            // the type name is logged before the exception is rethrown.
            try
            {
                return (NullableBoolean)Items[fieldName];
            }
            catch (Exception ie)
            {
                log.Error("failed type = " + Items[fieldName].GetType().Name, ie);
                throw;
            }
        }

        /// <summary>
        /// A missing or null field gives Null, a stored wrapper is returned as is and a boxed int
        /// is wrapped; any other type, such as a long or a string, is logged and the cast exception
        /// rethrown.
        /// </summary>
        protected NullableInt32 GetNullableIntField(string fieldName)
        {
            if (Items.ContainsKey(fieldName) == false)
            {
                return NullableInt32.Null;
            }
            if (Items[fieldName] == null)
            {
                return NullableInt32.Null;
            }

            if (Items[fieldName].GetType().Equals(typeof(NullableInt32)))
                return (NullableInt32)Items[fieldName];

            if (Items[fieldName].GetType().Equals(typeof(Int32)))
                return new NullableInt32((int)Items[fieldName]);

            if (Items[fieldName].GetType().Equals(typeof(int?)))
            {
                if (((int?)Items[fieldName]).HasValue)
                    return new NullableInt32(((int?)Items[fieldName]).Value);
                else
                    return NullableInt32.Null;
            }

            try
            {
                return (NullableInt32)Items[fieldName];
            }
            catch
            {
                log.Error("failed type = " + Items[fieldName].GetType().Name);
                throw;
            }
        }

        /// <summary>
        /// Only a stored wrapper or a boxed double converts; a boxed int 3 reaches the cast, which
        /// throws after the type is logged.
        /// </summary>
        protected NullableDouble GetNullableDoubleField(string fieldName)
        {
            if (Items.ContainsKey(fieldName) == false)
            {
                return NullableDouble.Null;
            }
            if (Items[fieldName] == null)
            {
                return NullableDouble.Null;
            }

            if (Items[fieldName].GetType().Equals(typeof(NullableDouble)))
                return (NullableDouble)Items[fieldName];

            if (Items[fieldName].GetType().Equals(typeof(Double)))
                return new NullableDouble((Double)Items[fieldName]);

            if (Items[fieldName].GetType().Equals(typeof(double?)))
            {
                if (((double?)Items[fieldName]).HasValue)
                    return new NullableDouble(((double?)Items[fieldName]).Value);
                else
                    return NullableDouble.Null;
            }


            try
            {
                return (NullableDouble)Items[fieldName];
            }
            catch
            {
                log.Error("failed type = " + Items[fieldName].GetType().Name);
                throw;
            }
        }


        [Obsolete("This function is deprecated. Get/Set values by casting directly from Items[CONST_FIELD_NAME] and use DatabaseFieldAttribute[CONST_FIELD_NAME] tag for dataobject properties")]
        protected void SetNullableField(string fieldName, NullableInt64 bigintValue)
        {
            if (bigintValue.IsNull) Items[fieldName] = null; else Items[fieldName] = bigintValue.Value;
        }

        [Obsolete("This function is deprecated. Get/Set values by casting directly from Items[CONST_FIELD_NAME] and use DatabaseFieldAttribute[CONST_FIELD_NAME] tag for dataobject properties")]
        protected NullableInt64 GetNullableBigIntField(string fieldName)
        {
            if (Items[fieldName] == null)
                return NullableInt64.Null;

            // The stored value must be a boxed long or a boxed int; a boxed int is unboxed as int
            // and then widened.
            return new NullableInt64(Items[fieldName] is long ? (long)Items[fieldName] : (long)(int)Items[fieldName]);
        }

        /// <summary>
        /// A missing or null field gives Null and a stored wrapper is returned as is; anything else
        /// is unboxed as DateTime, which throws InvalidCastException for other types without
        /// logging.
        /// </summary>
        protected NullableDateTime GetNullableDateTimeField(string fieldName)
        {
            if (Items.ContainsKey(fieldName) == false)
            {
                return NullableDateTime.Null;
            }
            if (Items[fieldName] == null)
            {
                return NullableDateTime.Null;
            }

            if (Items[fieldName].GetType().Equals(typeof(NullableDateTime)))
                return (NullableDateTime)Items[fieldName];

            if (Items[fieldName].GetType().Equals(typeof(DateTime?)))
            {
                if (((DateTime?)Items[fieldName]).HasValue)
                    return new NullableDateTime(((DateTime?)Items[fieldName]).Value);
                else
                    return NullableDateTime.Null;
            }

            return new NullableDateTime((DateTime)Items[fieldName]);
        }

        protected NullableDateTime GetNullableDateField(string fieldName)
        {
            return GetNullableDateTimeField(fieldName);
        }

        /// <summary>
        /// These setters store the wrapper struct itself, which the matching getters return
        /// unchanged; the Int64 setter above stores the raw long or null instead.
        /// </summary>
        protected void SetNullableField(string fieldName, NullableBoolean boolValue)
        {
            Items[fieldName] = boolValue;
        }

        protected void SetNullableField(string fieldName, NullableInt32 intValue)
        {
            Items[fieldName] = intValue;
        }

        protected void SetNullableField(string fieldName, NullableDateTime dateValue)
        {
            Items[fieldName] = dateValue;
        }

        protected void SetNullableField(string fieldName, NullableDouble doublevalue)
        {
            Items[fieldName] = doublevalue;
        }
    }
}
