/*
 * Data object whose constructor presets its edition to the fourth ADBB edition.
 */
using PrireRel.Data;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
	public class ADBB4JournalSchemaDataObject : ADBBJournalSchemaDataObject
	{
		public ADBB4JournalSchemaDataObject()
		{
			ADBBEdition = ADBBEditions.ADBB4thTime;
		}
	}
}
