/*
 * Exception types for the application. DefaultException passes a message and an optional inner
 * exception to ApplicationException, and KeywordNotFoundException puts fixed text before the
 * keyword name.
 */
using System;

namespace PrireRel.Framework.Exceptions
{
	public class DefaultException: System.ApplicationException
	{
		public DefaultException(string FaultMessage, System.Exception innerException) : base(FaultMessage, innerException)
		{
		}

		public DefaultException(string FaultMessage) : base(FaultMessage)
		{
		}
	}

	internal class KeywordNotFoundException : DefaultException
	{
		public KeywordNotFoundException(string keywordName) : base("Keyword not found : " + keywordName)
		{
		}
	}
}
