/*
 * Builds an invalidate operation for a journal item. A DiagnoseItem or any subclass of it gets
 * AssocId 1, and every other item gets 0. The operation is stamped with the current time and the
 * current user, and it is also marked decided by that user when TMCUser.IsNotDentistAndNotAdmin()
 * is false.
 */
using System;
using PrireRel.CybeTor.Journal.BM.Model;
using static PrireRel.Framework.Statics;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    internal class InvalidateOperation : BaseJournalOperation
    {
        public InvalidateOperation(JournalBaseItem journalItem)
        {
            Operation = JournalOperation.invalidate;
            GepjId = journalItem.GepjId;
            if (typeof(DiagnoseItem).IsAssignableFrom(journalItem.GetType()))
            {
                AssocId = 1;
            }
            else
            {
                AssocId = 0;
            }
            Documented = System.DateTime.Now;
            DocumentedBy = TMCUser.UserId;
            if (!TMCUser.IsNotDentistAndNotAdmin())
            {
                // Decided copies Documented, so both carry the same timestamp.
                Decided = Documented;
                DecidedBy = DocumentedBy;
            }
        }
    }
}
