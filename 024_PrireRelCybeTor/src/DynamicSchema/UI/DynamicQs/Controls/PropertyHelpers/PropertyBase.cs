/*
 * Keeps control settings in a name-keyed table that subclasses read and write through typed
 * helpers, and serializes that table as flat XML name/value pairs. Values arrive either as strings
 * from loaded XML or as typed objects from setters, so each getter accepts both forms.
 * InitProperties copies a loaded table in and then raises PropertiesInitialized so subclasses can
 * reshape the entries.
 */
using System;
using System.Collections;
using System.Drawing.Design;
using System.Drawing;
using System.ComponentModel;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
    public class PropertyBase : IProperties
    {
        protected Hashtable _htProperties = new Hashtable();
        public event EventHandler PropertiesInitialized;

        /// <summary>
        /// Both the name and the value are XML-escaped, so a value such as a&lt;b is written as
        /// a&amp;lt;b.
        /// </summary>
        protected string FormatXMLProperty(object key, object value)
        {
            return string.Format("<property><name>{0}</name><value>{1}</value></property>\n", System.Security.SecurityElement.Escape(key.ToString()),  System.Security.SecurityElement.Escape(value.ToString()));
        }

        #region Properties

        [Description("Description for SKS code"), Category("Data")]
        public string SKSDescription
        {
            get { return GetStringValue("SKSDescription",""); }
            set { SetObjectValue("SKSDescription",value); }
        }
        #endregion
        /// <summary>
        /// Reading a missing key stores the default, so later reads return it and ToXML writes it
        /// even if it was never set.
        /// </summary>
        private object GetObjectValue(string propertyKey, object _default)
        {

            if (!_htProperties.ContainsKey(propertyKey))
            {
                _htProperties[propertyKey] = _default;
            }
            return _htProperties[propertyKey];
        }

        protected void SetObjectValue(string propertyKey, object _value)
        {

            _htProperties[propertyKey] = _value;
        }

        protected void SetColorValue( string propertyKey, Color _value)
        {
            _htProperties[propertyKey] = _value.ToArgb();
        }

        protected string GetStringValue(string propertyKey, string _default)
        {
            return GetObjectValue(propertyKey, _default) as string;
        }

        protected bool GetBoolValue(string propertyKey, bool _default)
        {
            object value = GetObjectValue(propertyKey, _default);
            try
            {
                // A boxed bool from a setter casts directly. A loaded string such as "True" or
                // "false" falls through to bool.Parse.
                return (bool)value;

            }
            catch (Exception)
            {
                return bool.Parse(value.ToString());
            }
        }

        protected int GetIntValue(string propertyKey, int _default)
        {
            object value = GetObjectValue(propertyKey, _default);
            try
            {
                // A boxed int casts directly. A string such as "120" is parsed, and an empty
                // string falls through to the default.
                return (int)value;

            }
            catch (Exception)
            {
                string str = value.ToString();
                if (str.Length > 0)
                {
                    return Int32.Parse(str);
                }
            }
            return _default;
        }

        protected object GetEnumValue(string propertyKey, string _default, Type enumType)
        {
            object value = GetObjectValue(propertyKey, _default);
            // Strings, including the default name, are parsed case-insensitively; an enum already
            // stored by a setter is returned unchanged.
            if (value is string)
            {
                string str = (string)value;
                return Enum.Parse(enumType, str, true);
            }
            else
            {
                return value;
            }
        }

        protected Color GetColorValue(string propertyKey, int _default)
        {
            try
            {
                object value = GetObjectValue(propertyKey, _default);
                // Setters store an ARGB int and loaded XML stores its text, so both forms become a
                // Color. Any failure returns the default color.
                if (value.GetType() == typeof(string))
                {
                    string str = (string)value;
                    return Color.FromArgb(Int32.Parse(str));
                }
                else
                {
                    return Color.FromArgb((int)value);
                }
            }
            catch (Exception)
            {
            }
            return Color.FromArgb(_default);
        }

        public virtual string ToXML()
        {
            string rtn = "";
            foreach (DictionaryEntry de in _htProperties)
            {
                rtn += FormatXMLProperty(de.Key, de.Value);
            }
            return rtn;
        }


        public virtual void FromXML(string xml)
        {

        }

        /// <summary>
        /// Loaded entries overwrite entries of the same name. A null table returns before the event
        /// is raised, so subscribers are not notified.
        /// </summary>
        public void InitProperties(Hashtable ht)
        {
            if (ht == null) 
            {
                return;
            }
            foreach (DictionaryEntry de in ht)
            {
                _htProperties[de.Key] = de.Value;
            }
            if (this.PropertiesInitialized != null)
            {
                this.PropertiesInitialized(this, new EventArgs());
            }

        }
    }
}
