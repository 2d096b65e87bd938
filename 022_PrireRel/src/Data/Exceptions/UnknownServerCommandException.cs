/*
 * A ServerException subtype that adds nothing; its code and both messages go unchanged to
 * ServerException, which combines the two messages.
 */
using PrireRel.Data;
using PrireRel.Framework.Exceptions;
using static PrireRel.Framework.Statics;

namespace PrireRel.Data.Exceptions
{
	public class UnknownServerCommandException : ServerException
	{
		public UnknownServerCommandException (int errorCode, string errorMessage, string systemMessage)
			: base (errorCode, errorMessage, systemMessage)
		{}
	}
}
