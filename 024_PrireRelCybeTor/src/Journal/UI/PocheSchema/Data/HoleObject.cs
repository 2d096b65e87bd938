using System;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
	/// <summary>
	/// Summary description for HoleObject.
	/// </summary>
	[Serializable]
	public class HoleObject : IPocheDataObject
	{
		#region Fields
		private string _tooth;
		private System.Drawing.Point _holePoint;
		private bool _isMarked;
		private bool _isFilledCircle;
		#endregion


		#region Constructors
		public HoleObject()
		{
		}
		#endregion

		#region Events
		
		/// <summary>
		/// Listeners are not serialized, so a deserialized hole raises no events until handlers are
		/// attached again.
		/// </summary>
		[field: NonSerialized]
		public event EventHandler ValuesChanged;
		
		private void OnValueChanged()
		{
			if (ValuesChanged != null)
				ValuesChanged(this, null);
		}
		
		#endregion


		#region Properties
		/// <summary>
		/// Gets or sets the tooth.
		/// </summary>
		/// <value>The tooth.</value>
		public string Tooth
		{
			get
			{
				return _tooth;
			}
			set
			{
				_tooth = value;
			}
		}
	
		/// <summary>
		/// Gets or sets the hole point.
		/// </summary>
		/// <value>The hole point.</value>
		public System.Drawing.Point HolePoint
		{
			get
			{
				return _holePoint;
			}
			set
			{
				_holePoint = value;
			}
		}
	
		/// <summary>
		/// Gets or sets a value indicating whether this instance is marked.
		/// </summary>
		/// <value><c>true</c> if this instance is marked; otherwise, <c>false</c>.</value>
		public bool IsMarked
		{
			get
			{
				return _isMarked;
			}
			set
			{
				// Only the two marking flags raise ValuesChanged; Tooth and HolePoint change
				// silently.
				_isMarked = value;
				OnValueChanged();
			}
		}
	
		/// <summary>
		/// Gets or sets a value indicating whether this instance is filled circle.
		/// </summary>
		/// <value><c>true</c> if this instance is filled circle; otherwise, <c>false</c>.</value>
		public bool IsFilledCircle
		{
			get
			{
				return _isFilledCircle;
			}
			set
			{
				_isFilledCircle = value;
				OnValueChanged();
			}
		}
	
		#endregion

		#region Methods
		#region IPocheDataObject Members

		/// <summary>
		/// Copies to.
		/// </summary>
		/// <param name="dest">The dest.</param>
		public void CopyTo(object dest)
		{
			HoleObject h = dest as HoleObject;
			if (h != null)
			{
				// Setting both flags raises ValuesChanged on the destination twice, once per flag.
				h.IsFilledCircle = this.IsFilledCircle;
				h.IsMarked = this.IsMarked;
				h.Tooth = this.Tooth;
				h.HolePoint = this.HolePoint;
			}
		}

		/// <summary>
		/// Gets the hash key.
		/// </summary>
		/// <returns></returns>
		public string GetHashKey()
		{
			// The key is built from the tooth and the point, so changing either one after a hole
			// is stored breaks matching in HoleObjectCollection.CopyTo.
			return string.Format("{0}:{1}:{2}", Tooth, HolePoint.X, HolePoint.Y);
		}

		#endregion
		#endregion
	}
}
