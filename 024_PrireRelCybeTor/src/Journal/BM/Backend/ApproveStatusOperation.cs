/*
 * Shared base for the approve operations. It takes the status item's GepjId, uses the status's
 * ContextId as AssocId and the approver's UserId as DecidedBy. Each subclass then sets Operation.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    // inweb: approveOperation tg1/bk172;value/bk221/tg1/bk171;gepjId;4;decided;2000-04-30T11:45:00;decidedBy;52860;


    class ApproveStatusOperation : BaseJournalOperation
    {
        protected ApproveStatusOperation(BaseStatusItem item)
        {
            GepjId = item.Item.GepjId;
            AssocId = item.ContextId;
            DecidedBy = item.Decided.UserId;
        }
    }
}
