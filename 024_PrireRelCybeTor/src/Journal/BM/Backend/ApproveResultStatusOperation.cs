/*
 * Approves a result status; the base constructor copies the ids and the approver, and this class
 * sets only the operation kind.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    class ApproveResultStatusOperation : ApproveStatusOperation
    {
        public ApproveResultStatusOperation(BaseStatusItem item) : base(item)
        {
            Operation = JournalOperation.approveResultStatus;
        }
    }
}
