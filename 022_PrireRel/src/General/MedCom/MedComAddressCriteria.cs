/*
 * Empty subclass of the address object, used as search criteria.
 */
namespace PrireRel.General.MedCom
{
    public class MedComAddressCriteria : MedComAddressObject
    {
    }
}
