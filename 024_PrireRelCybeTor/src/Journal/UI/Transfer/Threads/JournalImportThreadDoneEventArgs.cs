using System;

namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads {
	/// <summary>
	/// <see cref="EventArgs"/> used to describe the results of reading a '*.scor'-file.
	/// </summary>
	internal class JournalImportThreadDoneEventArgs : EventArgs {
		/// <summary>
		/// Either field may be null. The shown constructors never set both non-null.
		/// </summary>
		private Exception mException;
		private JournalImportThreadResult mResult;

		/// <summary>
		/// Description of an exception that occurred during the reading process, otherwise <c>null</c>.
		/// </summary>
		public Exception Exception {
			get { return mException; }
		}

		/// <summary>
		/// The result from reading the '*.scor'-file.
		/// </summary>
		public JournalImportThreadResult Result {
			get { return mResult; }
		}

		/// <summary>
		/// Default constructor. <br />
		/// Sets all properties to default.
		/// </summary>
		public JournalImportThreadDoneEventArgs() {
			this.mException = null;
			this.mResult = null;
		}

		/// <summary>
		/// Constructor.<br />
		/// Sets <see cref="Exception"/> to the specified value.
		/// </summary>
		/// <param name="exception">The Exception that has to be passed to whomever is catching the done event.</param>
		public JournalImportThreadDoneEventArgs(Exception exception) {
			// Result is left at its default null here, so handlers must check Exception before
			// reading Result.
			this.mException = exception;
		}

		/// <summary>
		/// Constructor.<br />
		/// Sets the <see cref="Result"/> property to the specified value.
		/// </summary>
		/// <param name="result"></param>
		public JournalImportThreadDoneEventArgs(JournalImportThreadResult result) {
			this.mException = null;
			this.mResult = result;
		}
	}
}
