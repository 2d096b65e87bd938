/*
 * Empty subclass of the message object, used as search criteria.
 */
#region


#endregion

namespace PrireRel.General.MedCom
{
    public class MedComMessageCriteria : MedComMessageObject
    {
    }
}
