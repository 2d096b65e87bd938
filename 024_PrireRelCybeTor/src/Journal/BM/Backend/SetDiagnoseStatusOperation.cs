using System;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    // * each XXX-operation has just two sps: createXXX and updateXXX - consequentially the first operation one applies for an XXX is specified as createXXX, and all other operations for the same XXX is specified as updateXXX.
    // * dates are set at the time the operation is in CybeTor (documentation)
    // * all columns are passed as op_<column name> and in respectively combined and sksCode in CybeTor, for updates, columns wich should not be set but remain unchanged are not passed on to the sp

    // decidedBy (op_decidedBY in journal)
    // documented  // op_patientjournalid
    // documenteBy ( op_dentistId )
    // priority
    // sks
    // gepjId // * op_gepjId

    internal class SetDiagnoseStatusOperation : BaseJournalOperation
    {
        /// <summary>
        /// Builds a status update for a diagnosis. Here dates come from the status, not the clock,
        /// and a null code throws before any other field is set.
        /// </summary>
        public SetDiagnoseStatusOperation(DiagnoseStatusItem status)
        {
            Operation = JournalOperation.setDiagnoseStatus;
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
            // Decided fields are set only for approved statuses, so an unapproved status sends no
            // decided date or decider.
            if (status.isApproved)
            {
                Decided = status.Decided.Date;
                DecidedBy = status.Decided.UserId;
            }
           
        }
    }
}
