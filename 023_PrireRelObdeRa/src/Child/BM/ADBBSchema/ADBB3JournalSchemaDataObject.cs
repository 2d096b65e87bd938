/*
 * Data object whose constructor presets its edition to the third ADBB edition.
 */
using PrireRel.Data;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
	public class ADBB3JournalSchemaDataObject : ADBBJournalSchemaDataObject
	{
		public ADBB3JournalSchemaDataObject()
		{
			ADBBEdition = ADBBEditions.ADBB3rdTime;
		}
	}
}
