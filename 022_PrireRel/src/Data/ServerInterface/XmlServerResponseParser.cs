/*
 * Turns the server's XML reply, read from SerializationStream, into data objects, cache key lists
 * or error details. ParseToObjects loads the document and checks for a fault first; a fault sets
 * only the error fields and stops, otherwise each outermost element with the factory object's
 * entity tag becomes a new object filled by ParseValues. ParseValues walks the child elements and
 * ConvertValue maps each one to the type ReflectionCache reports for that field, recursing through
 * GetChildObject for nested objects and lists. XMLRequest also calls ParseFaultCode to read faults
 * in plain document replies. SerializationStream, and FactoryObject if objects are wanted, must be
 * set before ParseToObjects runs.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Xml;
using NullableTypes;
using PrireRel.Framework;

namespace PrireRel.Data.ServerInterface
{
    /// <summary>
    /// Reads an XML reply: the elements named by the factory object's entity tag become data
    /// objects, validSince and removedIds give the cache stamps and removed keys, and fault
    /// elements give the error code and messages.
    /// </summary>
    public class XmlServerResponseParser : BaseParser
    {
        /// <summary>
        /// Both tags are searched anywhere in the reply with "//", so the first matching element in
        /// document order is the one used.
        /// </summary>
        public const string XMLTAG_VALID_SINCE = "validSince";
        public const string XMLTAG_REMOVED_IDS = "removedIds";

        /// <summary>
        /// Set only when the reply holds a fault element and stays null otherwise; XMLRequest puts
        /// it into the exception it throws.
        /// </summary>
        public string SystemMessage { get; private set; }

        public override void ParseToObjects()
        {
            XmlDocument response = new XmlDocument();
            // Malformed XML makes Load throw an XmlException; it is not turned into an error code.
            response.Load(SerializationStream);

            // The fault check comes before everything else, so a fault reply leaves DataObjects,
            // CachedIds and RemovedIds as this call found them.
            XmlNode faultCode = response.SelectSingleNode("//" + Constants.XMLTAG_FAULT_CODE);
            if (faultCode != null)
            {
                // ParseFaultCode never yields 0, so a nonzero ErrorCode is how callers detect a
                // fault reply; for example, an empty or "0" fault code still gives 1.
                ErrorCode = ParseFaultCode(faultCode.InnerText);
                ErrorMessage = XMLHelper.GetXmlElementValue(response, Constants.XMLTAG_FAULT_MESSAGE);
                SystemMessage = XMLHelper.GetXmlElementValue(response, Constants.XMLTAG_SYSTEM_MESSAGE);
                return;
            }

            // Without a factory object no objects are read, but the validSince and removedIds
            // lists below still are.
            if (FactoryObject != null)
            {
                // Only the outermost elements with the tag are objects; deeper ones are children.
                string tag = FactoryObject.EntityTag();
                List<DataObject> dataObjects = new List<DataObject>();
                foreach (XmlNode node in response.SelectNodes("//" + tag + "[not(ancestor::" + tag + ")]"))
                {
                    // Each matching element gets its own object from GetNewInstance.
                    DataObject dataObj = FactoryObject.GetNewInstance();
                    ParseValues(dataObj, node);
                    dataObjects.Add(dataObj);
                }
                // When no element matches, DataObjects becomes an empty array rather than null.
                DataObjects = dataObjects.ToArray();
            }

            // Through SplitList, null means the element was absent and an empty array means it was
            // present but blank.
            CachedIds = SplitList(response.SelectSingleNode("//" + XMLTAG_VALID_SINCE));
            RemovedIds = SplitList(response.SelectSingleNode("//" + XMLTAG_REMOVED_IDS));
        }

        /// <summary>
        /// A fault element without a number counts as the generic fault 1.
        /// </summary>
        internal static int ParseFaultCode(string text)
        {
            // Examples: "12" gives 12, " 7 " gives 7 after trimming, "-3" gives -3 because
            // NumberStyles.Integer allows a sign, and "0" or "abc" both give 1.
            int code;
            if (int.TryParse(text.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, out code) && code != 0)
            {
                return code;
            }
            return 1;
        }

        /// <summary>
        /// The pieces are not trimmed: "a, b" gives "a" and " b".
        /// </summary>
        private static string[] SplitList(XmlNode node)
        {
            if (node == null)
            {
                return null;
            }
            if (node.InnerText.Trim().Length == 0)
            {
                return new string[0];
            }
            return node.InnerText.Split(',');
        }

        /// <summary>
        /// Fills the object from the child elements of its node, converting each text to the type
        /// of the property the field is bound to. Elements holding elements become lists of the
        /// objects GetChildObject makes for their tags.
        /// </summary>
        public static void ParseValues(DataObject DataObj, XmlNode Node)
        {
            // Only element children are fields; text, whitespace and comment nodes are skipped.
            // The element name is used as the field name exactly as written.
            foreach (XmlNode field in Node.ChildNodes)
            {
                if (field.NodeType != XmlNodeType.Element)
                {
                    continue;
                }
                string fieldName = field.Name;
                // The type is null when no property is bound to the name; ConvertValue then
                // returns the raw text.
                Type type = ReflectionCache.GetType(DataObj, fieldName);
                ReflectionCache.SetValue(DataObj, fieldName, ConvertValue(DataObj, field, type));
            }
        }

        /// <summary>
        /// True if any child is an element. ConvertValue uses it to choose between reading a list
        /// and reading text.
        /// </summary>
        private static bool HasElements(XmlNode Node)
        {
            foreach (XmlNode child in Node.ChildNodes)
            {
                if (child.NodeType == XmlNodeType.Element) return true;
            }
            return false;
        }

        /// <summary>
        /// The cases are tried in order: a DataObject property, then lists of objects or an
        /// ArrayList, then a generic list of simple values, then string, and last the number and
        /// date types.
        /// </summary>
        private static object ConvertValue(DataObject DataObj, XmlNode Field, Type Type)
        {
            string text = Field.InnerText;

            // Only the first child element is used. For example,
            // <owner><person>...</person></owner> on a DataObject property yields
            // GetChildObject("person") filled from that element. Any later children are ignored,
            // and a field with no child element gives null.
            if (Type != null && typeof(DataObject).IsAssignableFrom(Type))
            {
                foreach (XmlNode child in Field.ChildNodes)
                {
                    if (child.NodeType != XmlNodeType.Element) continue;
                    DataObject childObj = DataObj.GetChildObject(child.Name);
                    if (childObj != null)
                    {
                        ParseValues(childObj, child);
                    }
                    return childObj;
                }
                return null;
            }

            // For example, List<int> gives itemType int. Types that are not generic lists give
            // null.
            bool isGenericList = Type != null && Type.IsGenericType && Type.GetGenericTypeDefinition() == typeof(List<>);
            Type itemType = isGenericList ? Type.GetGenericArguments()[0] : null;
            // This branch is taken for any field with sub-elements, for an ArrayList property, and
            // for a List of a DataObject type, even when it is empty.
            if (HasElements(Field) || typeof(ArrayList).Equals(Type) || (isGenericList && typeof(DataObject).IsAssignableFrom(itemType)))
            {
                // A generic list property gets a new instance of its own type; every other case
                // gets an ArrayList.
                IList list = isGenericList ? (IList)Activator.CreateInstance(Type) : new ArrayList();
                // An ArrayList field holding flat text is split on commas into untrimmed strings;
                // for example, "a,b" gives an ArrayList of "a" and "b".
                if (!HasElements(Field) && !isGenericList && text.Length > 0)
                {
                    foreach (string value in text.Split(',')) list.Add(value);
                    return list;
                }
                // Each child element becomes the object GetChildObject makes for its tag, and tags
                // it returns null for are dropped. A field with no children yields an empty list.
                foreach (XmlNode child in Field.ChildNodes)
                {
                    if (child.NodeType != XmlNodeType.Element) continue;
                    DataObject childObj = DataObj.GetChildObject(child.Name);
                    if (childObj == null)
                    {
                        continue;
                    }
                    ParseValues(childObj, child);
                    list.Add(childObj);
                }
                return list;
            }

            // A generic list of simple items is read from comma-separated text; for example, "1,
            // 2,3" for List<int> gives 1, 2 and 3 after each piece is trimmed. Blank text gives an
            // empty list, and a piece that cannot be converted makes Convert.ChangeType throw.
            if (isGenericList)
            {
                IList values = (IList)Activator.CreateInstance(Type);
                if (text.Trim().Length > 0)
                {
                    foreach (string value in text.Split(','))
                    {
                        values.Add(Convert.ChangeType(value.Trim(), itemType, CultureInfo.InvariantCulture));
                    }
                }
                return values;
            }

            // An unbound field or a string property keeps its text as it is, including the empty
            // string.
            if (Type == null || Type == typeof(string))
            {
                return text;
            }

            // For int? this gives int; types that are not Nullable<T> stay as they are.
            Type baseType = Nullable.GetUnderlyingType(Type) ?? Type;
            if (text.Length == 0)
            {
                // Empty text is null; ReflectionCache turns it into -1 for int and false for bool,
                // which cannot hold null.
                if (Type == typeof(int) || Type == typeof(int?) || Type == typeof(bool))
                {
                    return text;
                }
                // Any other type, such as double? or NullableDateTime, gets null for empty text.
                return null;
            }
            // Nullable.GetUnderlyingType does not apply to the NullableTypes wrappers, so they are
            // matched by exact type. They get the plain DateTime or double, just as the built-in
            // nullable forms do.
            if (baseType == typeof(DateTime) || Type == typeof(NullableDateTime))
            {
                return ParseDateTime(text);
            }
            if (baseType == typeof(double) || Type == typeof(NullableDouble))
            {
                // The invariant culture makes "1.5" read as 1.5 whatever the client's locale is;
                // text that does not parse throws a FormatException.
                return double.Parse(text, CultureInfo.InvariantCulture);
            }
            if (baseType == typeof(decimal) || baseType == typeof(float))
            {
                return Convert.ChangeType(text, baseType, CultureInfo.InvariantCulture);
            }
            if (Type == typeof(long?))
            {
                return long.Parse(text, CultureInfo.InvariantCulture);
            }
            // NullableInt32 gets a plain int, while NullableInt64 gets a constructed wrapper.
            if (Type == typeof(NullableInt32))
            {
                return int.Parse(text, CultureInfo.InvariantCulture);
            }
            if (Type == typeof(NullableInt64))
            {
                return new NullableInt64(long.Parse(text, CultureInfo.InvariantCulture));
            }
            // Every other type, such as int, bool or an enum, is handed to SetValue as raw text.
            return text;
        }

        /// <summary>
        /// The server's own format is tried first, and a general invariant-culture parse is the
        /// fallback; text that neither accepts throws a FormatException.
        /// </summary>
        private static DateTime ParseDateTime(string text)
        {
            DateTime value;
            if (DateTime.TryParseExact(text, AbstractCommand.SERVER_DATE_TIME_FORMAT, CultureInfo.InvariantCulture, DateTimeStyles.None, out value))
            {
                return value;
            }
            return DateTime.Parse(text, CultureInfo.InvariantCulture);
        }
    }
}
