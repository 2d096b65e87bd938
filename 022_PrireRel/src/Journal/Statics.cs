/*
 * Holds a single process-wide JournalEntryManager reference that other code can read and assign.
 */
using System.Windows.Forms;

namespace PrireRel.Journal
{
    public sealed class Statics
    {
        public static JournalEntryManager TMCJournalEntryManager;
    }
}
