/*
 * Alcohol schema data object whose constructor presets the first-edition flag Alcohol1stTime.
 */
namespace PrireRel.ObdeRa.Parent.BM.AlcoholSchema
{
    public class Alcohol1JournalSchemaDataObject : AlcoholJournalSchemaDataObject
    {
        public Alcohol1JournalSchemaDataObject()
        {
            Alcohol1stTime = true;
        }
    }
}
