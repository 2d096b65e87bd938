/*
 * Keeps status items sorted by descending ContextId, so index 0 holds the highest. An item is
 * re-sorted whenever its ContextId changes. ItemAdded lets the owning JournalBaseItem react to
 * each new status.
 */
using System;
using System.Collections.Generic;
using System.Collections;

namespace PrireRel.CybeTor.Journal.BM.Model
{
	public class JournalBaseStatusCollection : ArrayList
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);


		public JournalBaseStatusCollection()
		{

		}

		public event StatusAdded ItemAdded;
		public void OnItemAdded(BaseStatusItem item)
		{
			if( null != ItemAdded )
				ItemAdded(item);
		}

		public new BaseStatusItem this[int idx]
		{
			get { return (BaseStatusItem)base[idx]; }
			set { base[idx] = value; }
		}

		public int Add(BaseStatusItem item)
		{
			// This subscription comes before OnItemAdded lets the owner subscribe, so on a later
			// id change this re-sort runs ahead of the owner's check of index 0.
			item.ContextIdChanged += new EventHandler(item_ContextIdChanged);
			int index = BinarySearch(item, new JournalStatusComparer());
			if (index >= 0)
			{
				log.Error("Duplicate entry in list during Add: " + item);
				throw new InvalidOperationException("Duplicate entry : " + item);
			}
			this.Insert(~index, item);
			this.OnItemAdded(item);
			return ~index;
		}

		public override int Add(object o)
		{
			throw new NotSupportedException("Can only add StatusItems to this list");
		}


		public BaseStatusItem Find(int id)
		{
			// The probe has only ContextId set, since the comparer reads nothing else.
			BaseStatusItem bsi = new BaseStatusItem(null);
			bsi.ContextId = id;
			int index = BinarySearch(bsi, new JournalStatusComparer());
			if (index < 0)
			{
				return null;
			}
			return this[index];
		}

		private void item_ContextIdChanged(object sender, EventArgs e)
		{
			if (log.IsDebugEnabled)
				log.Debug("Item changed ID " + (BaseStatusItem)sender);
			BaseStatusItem item = (BaseStatusItem)sender;
			Remove(item);
			int index = BinarySearch(item, new JournalStatusComparer());
			if (index >= 0)
			{
				log.Error("Duplicate entry in list during ID Change event : " + item + " " + this);
				// On a clash the item is put back at the clashing position before the throw, so it
				// stays in the list.
				this.Insert(index, item);
				throw new InvalidOperationException("Duplicate entry : " + item);
			}
			this.Insert(~index, item);
		}
	}

	public class JournalStatusComparer : IComparer
	{
		public JournalStatusComparer()
		{
		}

		#region IComparer Members

		public int Compare(object x, object y)
		{
			BaseStatusItem left = (BaseStatusItem)x;
			BaseStatusItem right = (BaseStatusItem)y;

			// The arguments are swapped to sort in descending order. ContextIds 3 and 8 compare as
			// 8.CompareTo(3) = 1, which puts 8 first.
			return right.ContextId.CompareTo(left.ContextId);
		}

		#endregion
	}



}
