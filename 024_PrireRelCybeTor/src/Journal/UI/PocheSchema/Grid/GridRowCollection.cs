/*
 * Typed list of GridRow objects that raises ItemAdded after Add, Insert and indexer set, and
 * ItemRemoved after a successful Remove, passing the row in an ItemChangeEventArgs. Add also
 * stamps the row's position into RowIndex.
 */
using System;
using System.Collections;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Grid
{
	public class ItemChangeEventArgs:System.EventArgs 
	{
		public object item;
		public ItemChangeEventArgs(object item)
		{
			this.item = item;
		}
	}

	public class GridRowCollection :System.Collections.CollectionBase
	{

		public event ItemChangedEventHandler ItemAdded;
		public event ItemChangedEventHandler ItemRemoved;


		public GridRowCollection()
			: base()
		{		
		}

		public int Add(GridRow value)
		{					
			value.RowIndex = List.Add(value);
			OnItemAdded(value);
			return value.RowIndex;			
		}

		public void Insert ( int index, GridRow item ) 
		{
			List.Insert (index, item);
			OnItemAdded(item);
		}

		public void Remove ( GridRow item ) 
		{
			// A row that is not in the list is left alone and raises no ItemRemoved.
			if(IndexOf(item) > -1)
			{
				List.Remove (item);
				OnItemRemoved(item);
			}
		}

		public bool Contains ( GridRow item ) 
		{
			return List.Contains (item);
		}

		public int IndexOf ( GridRow item ) {
			return List.IndexOf (item);
		}

		public void CopyTo(GridRow[] array, int index)
		{
			List.CopyTo(array, index);
		}

		public GridRow this[int index]
		{
			get 
			{
				return (GridRow) List[index];
			}
			set 
			{
				// Replacing a row reports only the new row through ItemAdded; the row it replaced
				// gets no ItemRemoved.
				List[index] = value;
				OnItemAdded(value);
			}
		}

		private void OnItemAdded(object item)
		{			
			// With no subscribers the event is null, so nothing is raised.
			if(ItemAdded != null)
				ItemAdded(this, new ItemChangeEventArgs(item));
		}

		private void OnItemRemoved(object item)
		{			
			if(ItemRemoved != null)
				ItemRemoved(this, new ItemChangeEventArgs(item));
		}
	}
}
