/*
 * Data object whose constructor presets its edition to the fifth ADBB edition.
 */
using PrireRel.Data;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
	public class ADBB5JournalSchemaDataObject : ADBBJournalSchemaDataObject
	{
		public ADBB5JournalSchemaDataObject()
		{
			ADBBEdition = ADBBEditions.ADBB5thTime;
		}
	}
}
