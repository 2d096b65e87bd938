/*
 * Alcohol schema data object whose constructor presets the second-edition flag Alcohol2ndTime.
 */
namespace PrireRel.ObdeRa.Parent.BM.AlcoholSchema
{
    public class Alcohol2JournalSchemaDataObject : AlcoholJournalSchemaDataObject
    {
        public Alcohol2JournalSchemaDataObject()
        {
            Alcohol2ndTime = true;
        }
    }
}
