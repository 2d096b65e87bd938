/*
 * Holds the materials of one intervention, kept sorted by GepjId. ItemAdded is raised with that
 * intervention, so InterventionItem can add itself to the material's Interventions.
 */
using System;

namespace PrireRel.CybeTor.Journal.BM.Model
{
	public class MaterialCollection : JournalBaseItemCollection
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		public event MaterialAdded ItemAdded;
		private InterventionItem intervention;


		public MaterialCollection( InterventionItem intervention ) : base(intervention)
		{
			this.intervention = intervention;
		}

		public virtual int Add(MaterialItem item)
		{
			return base.Add(item);
		}

		public override int Add(object o)
		{
			throw new NotSupportedException("Can only add MaterialItems to this list");
		}

		protected override void OnItemAdded(JournalBaseItem item)
		{
			if (ItemAdded != null)
			{
				// baseItem is the intervention given to the constructor, so the cast yields the
				// same object as the intervention field.
				ItemAdded(this.baseItem as InterventionItem, (MaterialItem)item);
			}
		}
		
		public new MaterialItem Find(int gepjid)
		{
			return (MaterialItem)base.Find(gepjid);
		}

		public new MaterialItem this[int idx]
		{
			get
			{
				return (MaterialItem)base[idx];
			}
			set
			{
				base[idx] = value;
			}
		}

	}
}
