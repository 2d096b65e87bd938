/*
 * Builds a setResultStatus operation. Like the other status operations, it rejects a null SKS
 * code, copies the item id, note and documentation, and adds the decision only when approved. It
 * sets no priority, department, expected start or expected duration.
 */
using System;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    internal class SetResultStatusOperation : BaseJournalOperation
    {
        public SetResultStatusOperation(ResultStatusItem status)
        {
            Operation = JournalOperation.setResultStatus;
                        
            SKSCode = status.SKScode;
            if (SKSCode == null)
            {
                throw new ArgumentException("SKSCode cannot be NULL for a status");
            }
            GepjId = status.Item.GepjId;
            Note = status.Note;
            Documented = status.Documented.Date;
            DocumentedBy = status.Documented.UserId;
            if (status.isApproved)
            {
                Decided = status.Decided.Date;
                DecidedBy = status.Decided.UserId;
            }

        }
    }
}
