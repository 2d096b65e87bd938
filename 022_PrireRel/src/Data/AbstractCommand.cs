using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Xml;
using NullableTypes;
using PrireRel.Data.Interfaces;
using PrireRel.Framework;

namespace PrireRel.Data
{
    /// <summary>
    /// Builds request documents: the envelope from Statics.TMCRequestManager with the command name,
    /// and the data objects or values in its body.
    /// </summary>
    public class AbstractCommand
    {
        public const string SERVER_DATE_TIME_FORMAT = "yyyy-MM-dd HH:mm:ss.fff";

        public static string DateTimeToServerString(DateTime dateTime)
        {
            return dateTime.ToString(SERVER_DATE_TIME_FORMAT, CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// An envelope for the command with an empty body.
        /// </summary>
        public XmlDocument Build(string Command)
        {
            XmlDocument request = Statics.TMCRequestManager.GetXMLRequestTemplate();
            request.GetElementsByTagName(Constants.XMLTAG_COMMAND).Item(0).InnerText = Command;
            return request;
        }

        public XmlDocument Build(DataObject DataObj, string Command)
        {
            XmlDocument request = Build(Command);
            if (DataObj != null)
            {
                BuildObjectAsXml(new List<DataObject> { DataObj }, GetBody(request));
            }
            return request;
        }

        public XmlDocument Build(IList DataObjects, string Command)
        {
            XmlDocument request = Build(Command);
            List<DataObject> list = new List<DataObject>();
            foreach (DataObject DataObj in DataObjects)
            {
                list.Add(DataObj);
            }
            BuildObjectAsXml(list, GetBody(request));
            return request;
        }

        /// <summary>
        /// One body element per key, holding its value.
        /// </summary>
        public XmlDocument Build(Hashtable Parameters, string Command)
        {
            XmlDocument request = Build(Command);
            XmlElement body = GetBody(request);
            foreach (DictionaryEntry parameter in Parameters)
            {
                XmlElement element = (XmlElement)body.AppendChild(request.CreateElement(parameter.Key.ToString()));
                AppendValue(element, parameter.Value);
            }
            return request;
        }

        public XmlDocument Build(string Name, string Value, string Command)
        {
            XmlDocument request = Build(Command);
            GetBody(request).AppendChild(request.CreateElement(Name)).InnerText = Value ?? "";
            return request;
        }

        /// <summary>
        /// Appends one element per object, named by its entity tag, with a child element per item.
        /// The property attributes of an item become attributes of its element.
        /// </summary>
        public void BuildObjectAsXml(List<DataObject> DataObjects, XmlElement Parent)
        {
            XmlDocument doc = Parent.OwnerDocument;
            foreach (DataObject DataObj in DataObjects)
            {
                XmlElement entity = (XmlElement)Parent.AppendChild(doc.CreateElement(DataObj.EntityTag()));
                foreach (DictionaryEntry item in DataObj.Items)
                {
                    string fieldName = item.Key.ToString();
                    XmlElement field = (XmlElement)entity.AppendChild(doc.CreateElement(fieldName));
                    IPropertyAttribute[] attributes;
                    if (DataObj.PropertyAttributes.TryGetValue(fieldName.ToLower(), out attributes))
                    {
                        foreach (IPropertyAttribute attribute in attributes)
                        {
                            field.SetAttribute(attribute.Name, attribute.Value);
                        }
                    }
                    AppendValue(field, item.Value);
                }
            }
        }

        protected static XmlElement GetBody(XmlDocument Request)
        {
            return (XmlElement)Request.GetElementsByTagName(Constants.XMLTAG_BODY).Item(0);
        }

        /// <summary>
        /// Null leaves the element empty; data objects become child elements; other lists are
        /// written as their values joined by ",".
        /// </summary>
        private void AppendValue(XmlElement Element, object Value)
        {
            if (Value == null)
            {
                return;
            }
            if (Value is DataObject)
            {
                BuildObjectAsXml(new List<DataObject> { (DataObject)Value }, Element);
                return;
            }
            if (Value is IEnumerable && !(Value is string))
            {
                List<DataObject> children = new List<DataObject>();
                List<string> values = new List<string>();
                foreach (object listItem in (IEnumerable)Value)
                {
                    if (listItem is DataObject)
                    {
                        children.Add((DataObject)listItem);
                    }
                    else
                    {
                        values.Add(ValueToString(listItem));
                    }
                }
                BuildObjectAsXml(children, Element);
                if (values.Count > 0)
                {
                    Element.AppendChild(Element.OwnerDocument.CreateTextNode(string.Join(",", values.ToArray())));
                }
                return;
            }
            string text = ValueToString(Value);
            if (text != null)
            {
                Element.InnerText = text;
            }
        }

        private static string ValueToString(object Value)
        {
            if (Value == null)
            {
                return null;
            }
            if (Value is bool)
            {
                return (bool)Value ? "1" : "0";
            }
            if (Value is DateTime)
            {
                return DateTimeToServerString((DateTime)Value);
            }
            if (Value is Enum)
            {
                return Convert.ToInt64(Value).ToString(CultureInfo.InvariantCulture);
            }
            if (Value is NullableInt32)
            {
                NullableInt32 n = (NullableInt32)Value;
                return n.IsNull ? null : ValueToString(n.Value);
            }
            if (Value is NullableInt64)
            {
                NullableInt64 n = (NullableInt64)Value;
                return n.IsNull ? null : ValueToString(n.Value);
            }
            if (Value is NullableDouble)
            {
                NullableDouble n = (NullableDouble)Value;
                return n.IsNull ? null : ValueToString(n.Value);
            }
            if (Value is NullableBoolean)
            {
                NullableBoolean n = (NullableBoolean)Value;
                return n.IsNull ? null : ValueToString(n.Value);
            }
            if (Value is NullableDateTime)
            {
                NullableDateTime n = (NullableDateTime)Value;
                return n.IsNull ? null : ValueToString(n.Value);
            }
            if (Value is IFormattable)
            {
                return ((IFormattable)Value).ToString(null, CultureInfo.InvariantCulture);
            }
            return Value.ToString();
        }
    }
}
