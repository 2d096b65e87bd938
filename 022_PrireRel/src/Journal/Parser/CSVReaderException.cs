using System;

namespace PrireRel.Journal.Parser
{
	/// <summary>
	/// Exception used for parse errors when importing or exporting Pre-defined journal entries.
	/// </summary>
	public class CSVReaderException : System.ApplicationException
	{
		/// <summary>
		/// Carries only a message text. No inner exception is kept.
		/// </summary>
		public CSVReaderException(string message) : base(message) {}
	}
}
