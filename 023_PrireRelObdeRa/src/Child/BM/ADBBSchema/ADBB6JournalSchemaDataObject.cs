/*
 * Data object whose constructor presets its edition to the sixth ADBB edition.
 */
using PrireRel.Data;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
	public class ADBB6JournalSchemaDataObject : ADBBJournalSchemaDataObject
	{
		public ADBB6JournalSchemaDataObject()
		{
			ADBBEdition = ADBBEditions.ADBB6thTime;
		}
	}
}
