/*
 * Alcohol schema data object whose constructor presets the third-edition flag Alcohol3rdTime.
 */
namespace PrireRel.ObdeRa.Parent.BM.AlcoholSchema
{
    public class Alcohol3JournalSchemaDataObject : AlcoholJournalSchemaDataObject
    {
        public Alcohol3JournalSchemaDataObject()
        {
            Alcohol3rdTime = true;
        }
    }
}
