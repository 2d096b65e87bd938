/*
 * Base for leaf value types; its Tag is empty, since the parent's dictionary key supplies the
 * element name.
 */
namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes {
    internal abstract class AbstractSimpleType : AbstractNode {
        protected AbstractSimpleType() : base() { }

        public override string Tag {
            get {
                return "";
            }
        }
    }
}
