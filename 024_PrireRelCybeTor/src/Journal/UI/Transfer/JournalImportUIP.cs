/*
 * Registers the journal import function "B0012". It hosts a JournalImport control as the main
 * control and relays that control's Start and Stop events as an object push carrying "busy" set to
 * true or false.
 */
using System;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Journal.UI.Transfer
{
	class JournalImportUIP : BlankContextUIPBase
	{
		private JournalImport journalImportControl;

		public JournalImportUIP()
		{
			FunctionID = "B0012";
			FunctionName = "Importer journal";
		}

		public override void startFunction()
		{
			base.startFunction();
			startFunction(null);
		}

		/// <summary>
		/// Creates a new JournalImport control and subscribes to its events on each start. The
		/// parameterless overload routes here with null arguments.
		/// </summary>
		public override void startFunction(FunctionArguments args)
		{
			base.startFunction(args);

			journalImportControl = new JournalImport();
			MainControl = journalImportControl;
			journalImportControl.Start += new EventHandler(journalImportControl_Start);
			journalImportControl.Stop += new EventHandler(journalImportControl_Stop);
		}

		private void journalImportControl_Stop(object sender, EventArgs e)
		{
			FunctionArguments a = new FunctionArguments();
			a.Add("busy", false);
			OnObjectPush(this, new ObjectPushEventArgs(0, a));
		}

		private void journalImportControl_Start(object sender, EventArgs e)
		{
			FunctionArguments a = new FunctionArguments();
			a.Add("busy", true);
			OnObjectPush(this, new ObjectPushEventArgs(0, a));
		}
	}
}
