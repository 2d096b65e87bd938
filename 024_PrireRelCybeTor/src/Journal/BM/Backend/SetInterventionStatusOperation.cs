/*
 * Builds a setInterventionStatus operation from an intervention status. It rejects a null SKS
 * code, then copies the item's GepjId, the note, the priority, and the documentation date and
 * user. It adds the decision only for an approved status, and it passes on department, expected
 * start and expected duration, storing their nulls as null in Items.
 */
using System;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Model.Status;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    // The SPs deployed shows that the server handles many missing fields and sets them null.
    
    internal class SetInterventionStatusOperation : BaseJournalOperation
    {
        public SetInterventionStatusOperation(InterventionStatusItem status)
        {
            Operation = JournalOperation.setInterventionStatus;
            SKSCode = status.SKScode;
            if (SKSCode == null)
            {
                throw new ArgumentException("SKSCode cannot be NULL for a status");
            }
            GepjId = status.Item.GepjId;
            Note = status.Note;
            Priority = status.Priority;
            Documented = status.Documented.Date;
            DocumentedBy = status.Documented.UserId;
            // An unapproved status leaves Decided and DecidedBy out of Items.
            if (status.isApproved)
            {
                Decided = status.Decided.Date;
                DecidedBy = status.Decided.UserId;
            }
            Department = status.Department;
            ExpectedStart = status.ExpectedStart;
            ExpectedDuration = status.ExpectedDuration;
        }
    }
}
