using System;
using System.Collections;
using System.Collections.Generic;

namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads {
	/// <summary>
	/// Result object used by JournalImportThread.
	/// </summary>
	internal class JournalImportThreadResult {
		enum Property { Success, Exception, Patients }
		/// <summary>
		/// An unset key makes its getter throw KeyNotFoundException. Set Success or Failure before
		/// anything reads either one.
		/// </summary>
		private Dictionary<Property, object> properties = new Dictionary<Property, object>();

		/// <summary>
		/// Boolean Value indicating whether the import was completed
		/// successfully.
		/// </summary>
		public bool Success {
			get { return (bool)properties[Property.Success]; }
			set { properties[Property.Success] = value; }
		}

		/// <summary>
		/// Boolean Value indicating whether the import failed.
		/// </summary>
		public bool Failure {
			// Failure is stored only through Success, so setting one always overwrites the other.
			get { return !Success; }
			set { Success = !value; }
		}

		/// <summary>
		/// Exception detailing the problem, if importing data failed.
		/// </summary>
		public Exception Exception {
			get { return (Exception)properties[Property.Exception]; }
			set { properties[Property.Exception] = value; }
		}

		/// <summary>
		/// The patients that has been imported
		/// </summary>
		public ArrayList ImportListItems {
			// Imported patients are stored under the Patients key, which carries a different name
			// from this property.
			get { return (ArrayList)properties[Property.Patients]; }
			set { properties[Property.Patients] = value; }
		}
	}
}
