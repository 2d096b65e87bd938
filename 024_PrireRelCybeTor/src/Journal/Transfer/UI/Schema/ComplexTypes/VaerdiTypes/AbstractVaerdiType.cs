/*
 * Base for value types such as KlassId, EksternId and VaerdiBool, each of which names itself
 * through VaerdiTypeName.
 */
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes
{
    abstract class AbstractVaerdiType : AbstractComplexType
    {
        protected abstract string VaerdiTypeName { get; }

        public AbstractVaerdiType() : base()
        {
        }
        public AbstractVaerdiType(XmlElement root)
        {
        }

    }
}
