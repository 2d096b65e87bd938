/*
 * Carries a server-reported numeric fault code in the public ErrorCode field. The message is the
 * error message alone when the system message is null or empty; otherwise the two are joined by a
 * line break.
 */
using System;
using PrireRel.Data;
using PrireRel.Framework.Exceptions;
using static PrireRel.Framework.Statics;

namespace PrireRel.Data.Exceptions
{
	public class ServerException : DefaultException
	{
		public int ErrorCode;

		public ServerException (int errorCode, string errorMessage, string systemMessage) : base (CombineErrorMessages(errorMessage , systemMessage)) 
		{
			this.ErrorCode = errorCode;
		}

		private static string CombineErrorMessages (string ErrorMessage, string SystemMessage)
		{
			if (null == SystemMessage)
			{
				return ErrorMessage;
			}
			else if ("".Equals(SystemMessage))
			{
				return ErrorMessage;
			}

			return ErrorMessage + Environment.NewLine + SystemMessage;
		}
	}
}
