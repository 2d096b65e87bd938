/*
 * A ServerException subtype that passes its fault code and both messages unchanged to
 * ServerException.
 */
namespace PrireRel.Data.Exceptions
{
	public class ResponseLimitException : ServerException
	{
		public ResponseLimitException (int FaultCode, string FaultMessage, string SystemMessage)
			: base (FaultCode, FaultMessage, SystemMessage)
		{}
	}
}
