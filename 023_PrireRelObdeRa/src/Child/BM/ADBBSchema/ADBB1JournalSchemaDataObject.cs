/*
 * Data object whose constructor presets its edition to the first ADBB edition.
 */
using PrireRel.Data;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
	public class ADBB1JournalSchemaDataObject : ADBBJournalSchemaDataObject
	{
		public ADBB1JournalSchemaDataObject()
		{
			ADBBEdition = ADBBEditions.ADBB1stTime;
		}
	}
}
