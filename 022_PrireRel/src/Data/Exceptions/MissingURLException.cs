/*
 * Takes no arguments; its message is the resource text stored under ERR_NO_SERVER_URL in
 * TMCResourcePool.
 */
using PrireRel.Framework.Exceptions;
using static PrireRel.Framework.Statics;

namespace PrireRel.Data.Exceptions
{
	public class MissingURLException : PrireRel.Framework.Exceptions.DefaultException
	{
		public MissingURLException () : base (TMCResourcePool.GetString("ERR_NO_SERVER_URL"))
		{
		}
	}
}
