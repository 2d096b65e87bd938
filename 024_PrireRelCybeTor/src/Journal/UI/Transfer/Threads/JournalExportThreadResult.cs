using System;
using System.Collections;

namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads {
	/// <summary>
	/// Result object used by JournalExportThread.
	/// </summary>
	internal class JournalExportThreadResult {
		/// <summary>
		/// Boolean Value indicating whether every patient was exported.
		/// </summary>
		public bool Success { get; set; }

		/// <summary>
		/// Exception detailing the problem, if exporting failed.
		/// </summary>
		public Exception Exception { get; set; }

		/// <summary>
		/// The patients with their export status
		/// </summary>
		public ArrayList ExportListItems { get; set; }
	}
}
