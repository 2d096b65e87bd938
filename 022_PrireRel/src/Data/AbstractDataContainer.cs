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
        }

        protected AbstractDataContainer(XmlNode Node)
        {
        }

        protected abstract string GetRootElementName();

        protected abstract XmlDocument GetXmlTemplate();
    }
}
