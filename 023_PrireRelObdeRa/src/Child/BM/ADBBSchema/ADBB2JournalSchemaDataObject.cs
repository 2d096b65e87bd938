/*
 * Data object whose constructor presets its edition to the second ADBB edition.
 */
using PrireRel.Data;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
	public class ADBB2JournalSchemaDataObject : ADBBJournalSchemaDataObject
	{
		public ADBB2JournalSchemaDataObject()
		{
			ADBBEdition = ADBBEditions.ADBB2ndTime;
		}
	}
}
