using System;
using System.Collections;
using System.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
	/// <summary>
	/// Summary description for HoleCollection.
	/// </summary>
	[Serializable]
	public class HoleObjectCollection : IPocheDataObject
	{
		#region fields
		private ViewType _view;
		private ArrayList _holes; 
		#endregion


		#region constructor
		public HoleObjectCollection(ViewType view)
		{
			View = view;
			_holes = new ArrayList();

		}
		#endregion

		#region events
		

		[field: NonSerialized]
		public event EventHandler ValuesChanged;
		
		private void OnValueChanged()
		{
			if (ValuesChanged != null)
				ValuesChanged(this, null);
		}
		#endregion

		#region properties
		/// <summary>
		/// Gets or sets the view.
		/// </summary>
		/// <value>The view.</value>
		public ViewType View
		{
			get
			{
				return _view;
			}
			set
			{
				_view = value;
			}
		}
	
		/// <summary>
		/// Gets or sets the holes.
		/// </summary>
		/// <value>The holes.</value>
		public ArrayList Holes
		{
			get
			{
				return _holes;
			}
			set
			{
				_holes = value;
			}
		}
	
		#endregion

		/// <summary>
		/// Adds the hole.
		/// </summary>
		/// <param name="toothName">Name of the tooth.</param>
		/// <param name="pt">The pt.</param>
		public void AddHole(string toothName, Point pt)
		{
			// Flags are set before the handler is attached, so creating a hole never raises a
			// collection change; only later flag edits do.
			HoleObject ho = new HoleObject();
			ho.HolePoint = pt;
			ho.IsMarked = false;
			ho.IsFilledCircle = false;
			ho.Tooth = toothName;
			ho.ValuesChanged+=new EventHandler(ho_ValuesChanged);
			this.Holes.Add(ho);
		}
		#region IPocheDataObject Members

		/// <summary>
		/// Copies to.
		/// </summary>
		/// <param name="dest">The dest.</param>
		public void CopyTo(object dest)
		{
			// Copies state only into holes already in the destination that have a matching key.
			// Holes are never added or removed, and a hole with no match is dropped.
			HoleObjectCollection copyTo = dest as HoleObjectCollection;
			if (copyTo != null)
			{
				copyTo.View = this.View;
				foreach (HoleObject ho in _holes)
				{
					string hashKey = ho.GetHashKey();
					foreach (HoleObject ho2 in copyTo.Holes)
					{
						if (hashKey.Equals(ho2.GetHashKey()))
						{
							ho.CopyTo(ho2);
						}
					}
				}
			}
		}

		/// <summary>
		/// Gets the hash key.
		/// </summary>
		/// <returns></returns>
		public string GetHashKey()
		{
			// The key is the view alone, so each view has exactly one collection.
			return this.View.ToString();
		}

		#endregion

		private void ho_ValuesChanged(object sender, EventArgs e)
		{
			this.OnValueChanged();
		}
	}
}
