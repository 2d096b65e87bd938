namespace PrireRel.Journal
{
	/// <summary>
	/// Criteria class; it inherits every field of JournalEntryObject.
	/// </summary>
	public class JournalEntryCriteria : JournalEntryObject
	{
		public JournalEntryCriteria(){}
	}
}
