/*
 * Shows a message given its text, a header and a MessageBoxIcon.
 */
using System.Windows.Forms;

namespace PrireRel.CybeTor.Framework
{
	public interface IMessageHandler
	{
		void ShowMessage(string sErr, string sHeader, MessageBoxIcon ErrorType);
	}
}
