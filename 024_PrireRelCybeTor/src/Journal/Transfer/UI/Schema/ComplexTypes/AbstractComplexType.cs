/*
 * Empty base between AbstractNode and the complex schema types shown here.
 */
namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    internal abstract class AbstractComplexType : AbstractNode
    {
        protected AbstractComplexType()
        {
        }
    }
}
