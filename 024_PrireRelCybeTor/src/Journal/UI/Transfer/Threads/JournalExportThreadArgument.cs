using System.Collections.Generic;

namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads {
	/// <summary>
	/// Argument object used by <see cref="JournalExportThread"/>.<br />
	/// I.e. the input to the export thread
	/// </summary>
	internal class JournalExportThreadArgument {
		/// <summary>
		/// The patients to export
		/// </summary>
		public List<ExportListItem> ExportListItems { get; set; }

		/// <summary>
		/// Whether to gather the exported files in one zip file
		/// </summary>
		public bool Compress { get; set; }

		/// <summary>
		/// Name of the zip file; [dato] is replaced by today's date
		/// </summary>
		public string CompressFileName { get; set; }

		/// <summary>
		/// The folder the exported files are written to
		/// </summary>
		public string EksportDirectory { get; set; }

		/// <summary>
		/// Name of each exported file; [cpr], [fornavn], [efternavn], [dato] and [nummer] are
		/// replaced
		/// </summary>
		public string EksportFileName { get; set; }
	}
}
