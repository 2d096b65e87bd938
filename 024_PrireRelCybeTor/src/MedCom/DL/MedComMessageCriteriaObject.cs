/*
 * Criteria object for message lookups; the second constructor presets the envelope id, which is
 * also the message's key.
 */
namespace PrireRel.CybeTor.MedCom.DL
{
    public class MedComMessageCriteriaObject : MedComMessageObject
    {
        public MedComMessageCriteriaObject() : base()
        {

        }

        public MedComMessageCriteriaObject(string medComEnvelopeId) : base()
        {
            MedComEnvelopeId = medComEnvelopeId;
        }
    }
}
