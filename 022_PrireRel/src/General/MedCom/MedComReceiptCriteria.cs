/*
 * Empty subclass of the receipt object, used as search criteria.
 */
namespace PrireRel.General.MedCom
{
    public class MedComReceiptCriteria : MedComReceiptObject
    {
    }
}
