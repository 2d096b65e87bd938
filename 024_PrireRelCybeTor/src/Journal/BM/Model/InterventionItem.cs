/*
 * Models an intervention that owns diagnose, material and result collections and may have a parent
 * intervention. The constructor subscribes to the diagnose and material ItemAdded events. Adding a
 * diagnose or material here therefore also adds this intervention to that item's Interventions.
 * Results get no such back link.
 */
using System;
using System.Linq;
using PrireRel.Journal;
using PrireRel.CybeTor.Journal.BM.Model.Status;

namespace PrireRel.CybeTor.Journal.BM.Model
{
	public class InterventionItem : JournalBaseItem
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		private InterventionItem parentIntervention;

		protected DiagnoseCollection diagnoseCollection;
		protected MaterialCollection materialCollection;
		protected ResultCollection resultCollection;


		public InterventionItem()
		{
			this.diagnoseCollection = new DiagnoseCollection(this);
			this.materialCollection = new MaterialCollection(this);
			this.resultCollection = new ResultCollection(this);
			// Subscribing in the constructor keeps links two-way from the first Add on.
			this.diagnoseCollection.ItemAdded += new DiagnoseAdded(diagnoseCollection_ItemAdded);
			materialCollection.ItemAdded += new MaterialAdded(materialCollection_ItemAdded);

		}

		public ResultCollection Results { get { return this.resultCollection; } }


		public InterventionItem ParentIntervention
		{
			set { this.parentIntervention = value; }
			get { return this.parentIntervention; }
		}

		public DiagnoseCollection Diagnoses { get { return this.diagnoseCollection; } }



		public InterventionStatusItem Status { get { return (InterventionStatusItem)base.Status; } }

		public MaterialCollection Materials { get { return this.materialCollection; } }

		private void diagnoseCollection_ItemAdded(InterventionItem sender, DiagnoseItem diagnose)
		{
			if (sender != this)
			{
				log.Error("Wrongfully delivered event");
				return;
			}

			// For example, Diagnoses.Add(d) inserts d and raises ItemAdded, and
			// d.Interventions.Add(this) runs. That triggers DiagnoseItem's handler, which finds d
			// already in Diagnoses and stops.
			if (!diagnose.Interventions.Contains(this))
			{
				diagnose.Interventions.Add(this);
			}

		}

		private void materialCollection_ItemAdded(InterventionItem sender, MaterialItem material)
		{
			if (sender != this)
			{
				log.Error("Wrongfully delivered event");
				return;
			}

			if (!material.Interventions.Contains(this))
			{
				material.Interventions.Add(this);
			}

		}



	}

}
