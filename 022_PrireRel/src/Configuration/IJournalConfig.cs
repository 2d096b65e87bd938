/*
 * Journal settings that hold the phrase list and a standard elements string, persisted by Save.
 */
namespace PrireRel.Configuration
{
    using System.Collections;
    using System.IO.IsolatedStorage;

    public interface IJournalConfig
    {
        ArrayList JournalPhrases { get; set; }

        string JournalStandardElements { get; set; }

        void Save();
    }
}
