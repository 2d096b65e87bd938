/*
 * Turns a WebException into an exception whose message is a fixed Danish text chosen by the
 * connection status, keeping the original WebException as the inner exception.
 */
using System.Net;
using PrireRel.Framework.Exceptions;

namespace PrireRel.Data.Exceptions
{
	public class FriendlyWebException : PrireRel.Framework.Exceptions.DefaultException
	{
		public FriendlyWebException(WebException webException) : base (resolveErrorMessage(webException.Status), webException)
		{
		}

		/// <summary>
		/// ConnectionClosed and KeepAliveFailure share one text, and any status not listed here,
		/// ProtocolError or Success for example, gets the generic fallback text in the final else.
		/// </summary>
		private static string resolveErrorMessage (WebExceptionStatus status)
		{
			string friendlyMessage = "";
			if (status == WebExceptionStatus.ConnectFailure)
			{
				friendlyMessage = "Der kan ikke oprettes forbindelse til serveren.";
			}
			else if (status == WebExceptionStatus.ConnectionClosed)
			{
				friendlyMessage = "Forbindelsen blev lukket.";
			}
			else if (status == WebExceptionStatus.KeepAliveFailure)
			{
				friendlyMessage = "Forbindelsen blev lukket.";
			}
			else if (status == WebExceptionStatus.Timeout)
			{
				friendlyMessage = "Serveren svarede ikke indenfor tidsrammen.";
			}
			else if (status == WebExceptionStatus.ReceiveFailure)
			{
				friendlyMessage = "Der var fejl i svaret fra serveren.";
			}
			else if (status == WebExceptionStatus.NameResolutionFailure)
			{
				friendlyMessage = "Ingen server fundet med det navn.";
			}
			else 
			{
				friendlyMessage = "Der opstod en ukendt fejl i kommunikationen med serveren."; 
			}

			return friendlyMessage;
		}
	}
}
