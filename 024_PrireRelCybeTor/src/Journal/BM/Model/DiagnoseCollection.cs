/*
 * Holds the diagnoses of one intervention, kept sorted by GepjId by the base collection. Each
 * added diagnose is reported together with its owning intervention, so that InterventionItem can
 * link the diagnose back.
 */
namespace PrireRel.CybeTor.Journal.BM.Model
{
	public class DiagnoseCollection : JournalBaseItemCollection
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		private InterventionItem intervention;

		public event DiagnoseAdded ItemAdded;

		protected override void OnItemAdded(JournalBaseItem item)
		{
			if (ItemAdded != null)
			{
				// The intervention passed here is the one given to the constructor, and
				// InterventionItem compares it with itself.
				ItemAdded(this.intervention, (DiagnoseItem)item);
			}
		}


		public DiagnoseCollection(InterventionItem intervention) : base(intervention)
		{
			this.intervention = intervention;
		}

		public virtual int Add(DiagnoseItem item)
		{
			return base.Add(item);
		}

		public new DiagnoseItem Find(int gepjid)
		{
			return (DiagnoseItem)base.Find(gepjid);
		}

		public new DiagnoseItem this[int idx]
		{
			get
			{
				return (DiagnoseItem)base[idx];
			}
			set
			{
				base[idx] = value;
			}
		}


	}

}
