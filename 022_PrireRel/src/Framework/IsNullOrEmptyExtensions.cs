using System.Collections.Generic;
using System.Linq;
using System.Xml;

namespace PrireRel.Framework
{
    /// <summary>
    /// IsNullOrEmpty as an extension: a document without a root element, an empty string and a
    /// sequence without items count as empty.
    /// </summary>
    public static class IsNullOrEmptyExtensions
    {
        public static bool IsNullOrEmpty(this XmlDocument document)
        {
            return document == null || document.DocumentElement == null;
        }

        public static bool IsNullOrEmpty(this string value)
        {
            return string.IsNullOrEmpty(value);
        }

        public static bool IsNullOrEmpty<T>(this IEnumerable<T> items)
        {
            return items == null || !items.Any();
        }
    }
}
