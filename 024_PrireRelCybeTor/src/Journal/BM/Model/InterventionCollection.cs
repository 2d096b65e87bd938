/*
 * Holds the interventions of one diagnose, kept sorted by GepjId by the base collection. ItemAdded
 * is raised with the owning item, so DiagnoseItem can add itself to the new intervention's
 * Diagnoses.
 */
namespace PrireRel.CybeTor.Journal.BM.Model
{
	public class InterventionCollection : JournalBaseItemCollection
	{

		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);



		public event InterventionAdded ItemAdded;

		public InterventionCollection( JournalBaseItem baseItem ) : base(baseItem)
		{
		}

		public virtual int Add(InterventionItem item)
		{
			// Checking IsDebugEnabled first skips building the message string when debug logging
			// is off.
			if (log.IsDebugEnabled)
				log.Debug("Adding " + item);
			return base.Add(item);
		}

		protected override void OnItemAdded(JournalBaseItem item)
		{
			if (ItemAdded != null)
			{
				ItemAdded(this.baseItem, (InterventionItem)item);
			}
		}

		public new InterventionItem Find(int gepjid)
		{
			return (InterventionItem)base.Find(gepjid);
		}

		public new InterventionItem this[int idx]
		{
			get
			{
				return (InterventionItem)base[idx];
			}
			set
			{
				base[idx] = value;
			}
		}

	}

}
