using System;
using PrireRel.Journal;

namespace PrireRel.ObdeRa.Journal.BM
{
	/// <summary>
	/// Carries the data object passed to save, raised after the results are stored.
	/// </summary>
	public class JournalDataSavedEventArgs : EventArgs
	{
		public JournalDataSavedEventArgs(JournalSchemaDataObject journalSchemaDataObject)
		{
			this.JournalSchemaDataObject = journalSchemaDataObject;
		}

		/// <summary>
		/// The business data object from journal, containing the saved journal data
		/// </summary>
		public JournalSchemaDataObject JournalSchemaDataObject { get; set; }
	}
}
