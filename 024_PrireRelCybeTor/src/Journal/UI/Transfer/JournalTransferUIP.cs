using System.Windows.Forms;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.Transfer.UI;

namespace PrireRel.CybeTor.Journal.UI.Transfer
{
	/// <summary>
	/// Journal transfer (B0010, the front window's "Journaloverførsel"): the JournalTransfer control,
	/// with journal import (B0012) and export (B0011) launched into its two tab pages.
	/// </summary>
	public class JournalTransferUIP : BlankContextUIPBase
	{
		private JournalTransfer journalTransferControl;

		public JournalTransferUIP()
		{
			FunctionID = "B0010";
			FunctionName = "Journaloverførsel";
		}

		public override void startFunction()
		{
			base.startFunction();
			startFunction(null);
		}

		public override void startFunction(FunctionArguments args)
		{
			base.startFunction(args);

			journalTransferControl = new JournalTransfer();
			MainControl = journalTransferControl;
			launchChildUIP(journalTransferControl.tabPageImport, "B0012");
			launchChildUIP(journalTransferControl.tabPageExport, "B0011");
		}

		private void launchChildUIP(ScrollableControl viewPort, string funcId)
		{
			LaunchFunctionEventAgrs lfArgs = new LaunchFunctionEventAgrs(funcId, false, null, null);
			lfArgs.ViewPort = viewPort;
			OnFunctionLaunchRequest(this, lfArgs);
		}
	}
}
