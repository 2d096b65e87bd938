/*
 * Common base for schema element classes; adds nothing to AbstractNode's keyed child storage.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.Elements {
    abstract internal class AbstractElement : AbstractNode {
        protected AbstractElement() : base() { }
    }
}
