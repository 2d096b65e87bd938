/*
 * Holds the HoleDrawing objects for the holes of the current view in the active data set. The list
 * is rebuilt when the data set changes. While the layer is active, mouse moves and clicks are
 * passed to the holes that contain the point, and Activate/DeActivate copy the state onto every
 * hole's IsActive. Each hole requests repaints through Invalidated, and the layer forwards the
 * same rectangle to its own Invalidate.
 */
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
	public class ToothHolesLayer : BasicLayer
	{
		private ArrayList holes;
		public ToothHolesLayer(ILayerManager parent) : base(parent)
		{
			parent.PocheDataManager.ActiveDataSetChanged += new System.EventHandler(PocheDataManager_ActiveDataSetChanged);
			AddHoles();
		}

		private void PocheDataManager_ActiveDataSetChanged(object sender, System.EventArgs e)
		{
			AddHoles();
		}

		private void AddHoles()
		{
			// The list is replaced on every rebuild. If no collection matches the view it stays
			// empty.
			holes = new ArrayList();
			foreach(HoleObjectCollection hoc in Parent.PocheDataManager.ActiveDataSet.Holes)
			{
				if (hoc.View == Parent.CurrentView)
				{
					foreach (HoleObject ho in hoc.Holes)
					{
						HoleDrawing hole = new HoleDrawing(this, ho);
						hole.Visible = true;
						hole.Invalidated += new InvalidateEventHandler(Hole_Invalidated);
						holes.Add(hole);
					}
					// Only the first collection for the current view is used. Returning stops the
					// search.
					return;
				}
			}
		}
	
		#region Mouse Events
		public override void NotifyMouseUp(MouseEventArgs e)
		{
			if (IsActive)
			{
				Point pt = new Point(e.X, e.Y);
				foreach (HoleDrawing hole in holes)
				{
				    // Every hole containing the point toggles, so overlapping holes all change on
				    // one click.
				    if (hole.ContainsPoint(pt))
					{
						hole.Toggle();
					}
				}
			}
		}

		public override void NotifyMouseMove(MouseEventArgs e)
		{
			if (IsActive)
			{
				Point pt = new Point(e.X, e.Y);
				foreach (HoleDrawing hole in holes)
				{
					// Every hole is updated on each move, which clears the hover state of holes
					// the pointer has left.
					if (hole.ContainsPoint(pt))
					{
						hole.IsMouseOver = true;
					}
					else
					{
						hole.IsMouseOver = false;
					}
				}
			}
		}
		#endregion Mouse Events

		#region ILayer Members
		public override void NotifyResize(System.EventArgs e)
		{
			base.NotifyResize(e);
		}
	
		public override void NotifyViewChange(ViewType newView)
		{
			base.NotifyViewChange (newView);
		}

		public override void Activate()
		{
			base.Activate();
			// The constructor fills the list, so holes exist by the time the layer is activated.
			foreach (HoleDrawing hole in holes)
			{
				hole.IsActive = true;
			}
		}

		public override void DeActivate()
		{
			base.DeActivate();
			foreach (HoleDrawing hole in holes)
			{
				hole.IsActive = false;
			}
		}

		public override LayerType GetLayerType()
		{
			return LayerType.Holes;
		}

		public override void InitializeLayer()
		{
			base.InitializeLayer();
		}

		protected override void OnToothDelete(string toothName, bool isDeleted)
		{
			base.OnToothDelete(toothName, isDeleted);
		}

		public override void NotifyToothPisitionChange()
		{
			base.NotifyToothPisitionChange ();
		}
		#endregion 
		
		#region IDrawable Members

		public override void Draw(System.Drawing.Graphics g)
		{
			foreach (HoleDrawing hole in holes)
			{
				hole.Draw(g);
			}
		}
		#endregion

		private void Hole_Invalidated(object sender, InvalidateEventArgs e)
		{
			// The hole's rectangle is passed through unchanged.
			Invalidate(e.InvalidRect);		
		}

		/// <summary>
		/// Disposes all the holes.
		/// </summary>
		public override void Dispose()
		{
			base.Dispose ();
			// dispose all the holes
			foreach (HoleDrawing hole in holes)
			{
				hole.Dispose();
			}
			holes.Clear();
		}
	}
}
