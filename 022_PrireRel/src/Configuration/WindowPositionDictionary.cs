namespace PrireRel.Configuration
{
    using System.Collections.Generic;
    using System.Drawing;
    using System.Globalization;
    using System.Xml;
    using System.Xml.Schema;
    using System.Xml.Serialization;

    /// <summary>
    /// Saved window bounds keyed by form name. It is stored inside the user configuration by
    /// XmlSerializer, so it writes itself as one windowPosition element per form.
    /// </summary>
    public class WindowPositionDictionary : Dictionary<string, Rectangle>, IXmlSerializable
    {
        private const string XML_POSITION_TAG = "windowPosition";

        public XmlSchema GetSchema()
        {
            return null;
        }

        public void ReadXml(XmlReader reader)
        {
            bool isEmpty = reader.IsEmptyElement;
            reader.ReadStartElement();
            if (isEmpty)
            {
                return;
            }
            while (reader.NodeType != XmlNodeType.EndElement)
            {
                if (reader.NodeType == XmlNodeType.Element && reader.LocalName == XML_POSITION_TAG)
                {
                    string name = reader.GetAttribute("name");
                    Rectangle bounds = new Rectangle(
                        int.Parse(reader.GetAttribute("x"), CultureInfo.InvariantCulture),
                        int.Parse(reader.GetAttribute("y"), CultureInfo.InvariantCulture),
                        int.Parse(reader.GetAttribute("width"), CultureInfo.InvariantCulture),
                        int.Parse(reader.GetAttribute("height"), CultureInfo.InvariantCulture));
                    this[name] = bounds;
                    reader.Skip();
                }
                else
                {
                    reader.Read();
                }
            }
            reader.ReadEndElement();
        }

        public void WriteXml(XmlWriter writer)
        {
            foreach (KeyValuePair<string, Rectangle> position in this)
            {
                writer.WriteStartElement(XML_POSITION_TAG);
                writer.WriteAttributeString("name", position.Key);
                writer.WriteAttributeString("x", position.Value.X.ToString(CultureInfo.InvariantCulture));
                writer.WriteAttributeString("y", position.Value.Y.ToString(CultureInfo.InvariantCulture));
                writer.WriteAttributeString("width", position.Value.Width.ToString(CultureInfo.InvariantCulture));
                writer.WriteAttributeString("height", position.Value.Height.ToString(CultureInfo.InvariantCulture));
                writer.WriteEndElement();
            }
        }
    }
}
