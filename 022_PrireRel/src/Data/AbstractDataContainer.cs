using System.Xml;

namespace PrireRel.Data
{
    /// <summary>
    /// Base of holders that read themselves from server XML in their own constructors.
    /// </summary>
    public abstract class AbstractDataContainer
    {
        protected AbstractDataContainer()
        {
        }

        protected AbstractDataContainer(XmlDocument Doc)
        {
            XML = Doc;
        }

        protected AbstractDataContainer(XmlNode Node)
        {
            XML = Node;
        }

        /// <summary>
        /// The server XML this holder was read from; null when it was made without any.
        /// </summary>
        public XmlNode XML { get; private set; }

        protected abstract string GetRootElementName();

        protected abstract XmlDocument GetXmlTemplate();
    }
}
