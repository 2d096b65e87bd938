/*
 * Declares an empty parser class that has only a parameterless constructor.
 */
namespace PrireRel.CybeTor.Journal.UI.InputFieldEx
{
    public class JournalEntryParserEx
    {
        public JournalEntryParserEx()
        {

        }


    }
}
