/*
 * A ServerException subtype that passes its fault code and both messages unchanged to
 * ServerException.
 */
namespace PrireRel.Data.Exceptions
{
	public class ReserveTimeException : ServerException
	{
		public ReserveTimeException (int FaultCode, string FaultMessage, string SystemMessage)
			: base (FaultCode, FaultMessage, SystemMessage)
		{}
	}
}
