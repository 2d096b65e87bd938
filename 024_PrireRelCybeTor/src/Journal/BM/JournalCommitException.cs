using System;

namespace PrireRel.CybeTor.Journal.BM
{
	/// <summary>
	/// Thrown when the changes of a continuation could not be saved on the server; the cause is
	/// the inner exception.
	/// </summary>
	public class JournalCommitException : Exception
	{
		public JournalCommitException(Exception innerException)
			: base("Journal changes could not be saved: " + innerException.Message, innerException)
		{
		}
	}
}
