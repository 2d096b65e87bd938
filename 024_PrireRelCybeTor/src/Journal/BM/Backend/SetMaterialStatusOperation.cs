/*
 * Builds a setMaterialStatus operation from a material status. It rejects a null SKS code, then
 * copies the item's GepjId, the note, the priority, and the documentation date and user. It adds
 * the decision only when approved, and it passes on department, expected start and expected
 * duration.
 */
using System;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    // Liek interventions..

    // gepjid MUST point to an existing material's dbid for the right status

    internal class SetMaterialStatusOperation : BaseJournalOperation
    {
        public SetMaterialStatusOperation(MaterialStatusItem status)
        {
            Operation = JournalOperation.setMaterialStatus;
            SKSCode = status.SKScode;
            // The ArgumentException ends construction, so a status without a code yields no
            // operation.
            if (SKSCode == null)
            {
                throw new ArgumentException("SKSCode cannot be NULL for a status");
            }
            GepjId = status.Item.GepjId;
            Note = status.Note;
            Priority = status.Priority;
            Documented = status.Documented.Date;
            DocumentedBy = status.Documented.UserId;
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
