using System;

namespace PrireRel.CybeTor.Journal.UI.Transfer
{
	/// <summary>
	/// One row of the import list, read back from each list item's Tag.
	/// </summary>
	class ImportListItem
	{
		// Privates
		private string filename;
		private string compressedFilename;
		private string cpr;
		private string firstName;
		private string lastName;
		private ImportListStatus status;
		private object additional;

		// Properties
		/// <summary>
		/// Filnavn filen der skal importeres.
		/// </summary>
		public string Filename
		{
			get { return filename; }
			set { filename = value; }
		}

		/// <summary>
		/// Komprimert filnavn filen der skal importeres.
		/// </summary>
		public string CompressedFilename
		{
			get { return compressedFilename; }
			set { compressedFilename = value; }
		}

		/// <summary>
		/// Sætter eller retunere CPR.
		/// </summary>
		public string CPR
		{
			get { return cpr; }
			set { cpr = value; }
		}

		/// <summary>
		/// Sætter eller retunere patientens fornavn.
		/// </summary>
		public string FirstName
		{
			get { return firstName; }
			set { firstName = value; }
		}

		/// <summary>
		/// Sætter eller retunere patientens efternavn.
		/// </summary>
		public string LastName
		{
			get { return lastName; }
			set { lastName = value; }
		}

		/// <summary>
		/// Sætter eller retunere status på import.
		/// </summary>
		public ImportListStatus Status
		{
			get { return status; }
			set { status = value; }
		}

		/// <summary>
		/// Anden data. Kan være hvad som helst. Med fordel en Exception.
		/// </summary>
		public object Additional
		{
			// The double-click handler casts this to Exception when Status is ExceptionCaught and
			// to List<string> when it is SKSMissing. Any other type under those statuses makes the
			// cast throw.
			get { return additional; }
			set { additional = value; }
		}
	}
}
