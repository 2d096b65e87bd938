/*
 * Base for item collections kept sorted in ascending order by GepjId, so Add and Find use binary
 * search. Add inserts the item, then calls OnItemAdded, which raises each subclass's typed event.
 * For an item with a negative GepjId it also listens for the id change, so it can move the item to
 * its new sorted place.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Diagnostics;
using System.Text;

namespace PrireRel.CybeTor.Journal.BM.Model
{
	public abstract class JournalBaseItemCollection : ArrayList
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		protected abstract void OnItemAdded(JournalBaseItem item);
		
		protected JournalBaseItem baseItem;

		public JournalBaseItemCollection( JournalBaseItem baseItem)
		{
			this.baseItem = baseItem;
		}


		protected virtual int Add(JournalBaseItem item)
		{
			// When the id is absent, BinarySearch returns the bitwise complement of the insertion
			// point. With ids 2, 5 and 9, adding 7 gives ~2 = -3, so the item goes in at index 2
			// and Add returns 2. An equal GepjId throws.
			int index = BinarySearch(item, new JournalBaseItemComparer());
			if (index >= 0)
			{
				log.Error("Duplicate entry in list during Add: " + item);
				throw new InvalidOperationException("Duplicate entry : " + item);
			}
			Insert(~index, item);
			// Inserting before raising the event lets handlers find the item already in the list.
			OnItemAdded(item);

			if (item.GepjId < 0)
			{
				item.GepjIdChanged += new EventHandler(item_GepjIdChanged);
			}
			return ~index;
		}

		public override int Add(object o)
		{
			throw new NotSupportedException("Can only add MaterialItems to this list");
		}
		
		protected JournalBaseItem Find(int gepjid)
		{
			// The probe carries only a GepjId, the one field the comparer reads.
			DiagnoseItem di = new DiagnoseItem();
			di.GepjId = gepjid;
			int index = BinarySearch(di, new JournalBaseItemComparer());
			if (index < 0)
			{
				return null;
			}
			return (JournalBaseItem)this[index];
		}

		private void item_GepjIdChanged(object sender, EventArgs e)
		{
			log.Debug("Item changed ID " + (JournalBaseItem)sender);
			JournalBaseItem item = (JournalBaseItem)sender;
			// The item is removed and reinserted by its new id. If another item already has that
			// id, this item goes back next to it and the exception is thrown.
			Remove(item);
			int index = BinarySearch(item, new JournalBaseItemComparer());
			if (index >= 0)
			{
				log.Error("Duplicate entry in list during GepjID Change event : " + item + " " + this);
				Insert(index, item);
				throw new InvalidOperationException("Duplicate entry : " + item);
			}
			Insert(~index, item);
			item.GepjIdChanged -= new EventHandler(item_GepjIdChanged);
		}
		public override string ToString()
		{
			StringBuilder sb = new StringBuilder();
			sb.Append(this.GetType().Name);
			sb.Append(" ; Count = ");
			sb.Append(this.Count);
			sb.Append(" ; Contents : ");
			sb.Append(Environment.NewLine);
			int i = 1;
			sb.Append("-----------------------------------------");
			sb.Append(Environment.NewLine);
			foreach (JournalBaseItem l in this)
			{
				sb.Append(i);
				sb.Append(" : ");
				sb.Append(l);
				sb.Append(Environment.NewLine);
				i++;
			}
			sb.Append("-----------------------------------------");

			return sb.ToString();
		}
	}

	public class JournalBaseItemComparer : IComparer
	{
		public JournalBaseItemComparer()
		{
		}

		#region IComparer Members

		public int Compare(object x, object y)
		{
			JournalBaseItem left = (JournalBaseItem)x;
			JournalBaseItem right = (JournalBaseItem)y;

			return left.GepjId.CompareTo(right.GepjId);
		}

		#endregion
	}

}
