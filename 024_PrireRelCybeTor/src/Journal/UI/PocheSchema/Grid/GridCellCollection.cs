/*
 * Typed list of GridCell objects on CollectionBase, where each method forwards to the inner List
 * and reads cast back to GridCell. Add also writes the cell's position into its Col field.
 */
using System;
using System.Collections;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Grid
{
	public class GridCellCollection: System.Collections.CollectionBase
    {
		public GridCellCollection()
			: base()
		{			
		}

		public int Add(GridCell value)
		{			
			// List.Add returns the new zero-based index, so the first cell gets Col 0 and the
			// third gets Col 2.
			value.Col = List.Add(value);
			return value.Col;			
		}

		public void Insert ( int index, GridCell item ) 
		{
			List.Insert (index, item);
		}

		public void Remove ( GridCell item ) 
		{
			List.Remove (item);
		}

		public bool Contains ( GridCell item ) 
		{
			return List.Contains (item);
		}

		public int IndexOf ( GridCell item ) {
			return List.IndexOf (item);
		}

		public void CopyTo(GridCell[] array, int index)
		{
			List.CopyTo(array, index);
		}

		public GridCell this[int index]
		{
			get 
			{
				return (GridCell) List[index];
			}
			set 
			{
				List[index] = value;
			}
		}
	}
}
