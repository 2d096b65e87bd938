/*
 * Models a diagnose that owns a sorted collection of interventions and may point to a parent
 * diagnose. Adding an intervention here also adds this diagnose to that intervention's Diagnoses,
 * so both sides stay linked.
 */
using System;
using System.Linq;
using PrireRel.Journal;
using PrireRel.CybeTor.Journal.BM.Model.Status;

namespace PrireRel.CybeTor.Journal.BM.Model
{
	public class DiagnoseItem : JournalBaseItem
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		private InterventionCollection interventionCollection;
		private DiagnoseItem parentDiagnose;


		internal DiagnoseItem()
		{
			this.interventionCollection = new InterventionCollection(this);
			interventionCollection.ItemAdded += new InterventionAdded(interventionCollection_ItemAdded);
		}

		public InterventionCollection Interventions { get { return this.interventionCollection; } }


		public DiagnoseItem ParentDiagnose
		{
			set { this.parentDiagnose = value; }
			get { return this.parentDiagnose; }
		}

		public DiagnoseStatusItem Status { get { return (DiagnoseStatusItem)base.Status; } }

		private void interventionCollection_ItemAdded(JournalBaseItem sender, InterventionItem intervention)
		{
			if (sender != this)
			{
				log.Error("Wrongfully delivered event");
				return;
			}

			// The intervention's handler calls back here after adding this diagnose. The base Add
			// inserts before raising ItemAdded, so this Contains check ends the round trip.
			if (!intervention.Diagnoses.Contains(this))
			{
				intervention.Diagnoses.Add(this);
			}

		}


	}

}
