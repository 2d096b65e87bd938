using System;

namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads {
	/// <summary>
	/// <see cref="EventArgs"/> describing how the export ended: an exception, or a result.
	/// </summary>
	internal class JournalExportThreadDoneEventArgs : EventArgs {
		/// <summary>
		/// Description of an exception that stopped the export, otherwise <c>null</c>.
		/// </summary>
		public Exception Exception { get; private set; }

		/// <summary>
		/// The result of the export, otherwise <c>null</c>.
		/// </summary>
		public JournalExportThreadResult Result { get; private set; }

		public JournalExportThreadDoneEventArgs(Exception exception) {
			this.Exception = exception;
		}

		public JournalExportThreadDoneEventArgs(JournalExportThreadResult result) {
			this.Result = result;
		}
	}
}
