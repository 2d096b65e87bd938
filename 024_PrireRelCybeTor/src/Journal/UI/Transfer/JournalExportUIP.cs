/*
 * Registers the journal export function "B0011". It hosts a JournalExport control as the main
 * control and relays that control's Start and Stop events to the host. Each relay is an object
 * push carrying a "busy" flag set to true or false.
 */
using System;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.Transfer.UI;

namespace PrireRel.CybeTor.Journal.UI.Transfer
{
	public class JournalExportUIP : BlankContextUIPBase
	{
		private JournalExport journalExportControl;

		public JournalExportUIP()
		{
			FunctionID = "B0011";
			FunctionName = "Eksporter journal";
		}

		public override void startFunction()
		{
			base.startFunction();
			startFunction(null);
		}

		/// <summary>
		/// Builds a fresh JournalExport control and hooks its events on every start. The
		/// parameterless overload also ends up here, passing null arguments.
		/// </summary>
		public override void startFunction(FunctionArguments args)
		{
			base.startFunction(args);

			journalExportControl = new JournalExport();
			MainControl = journalExportControl;
			journalExportControl.Start +=new EventHandler(journalExportControl_Start);
			journalExportControl.Stop += new EventHandler(journalExportControl_Stop);
		}

		private void journalExportControl_Stop(object sender, EventArgs e)
		{
			FunctionArguments a = new FunctionArguments();
			a.Add("busy", false);
			OnObjectPush(this, new ObjectPushEventArgs(0, a));
		}

		private void journalExportControl_Start(object sender, EventArgs e)
		{
			FunctionArguments a = new FunctionArguments();
			a.Add("busy", true);
			OnObjectPush(this, new ObjectPushEventArgs(0, a));
		}
	}
}
