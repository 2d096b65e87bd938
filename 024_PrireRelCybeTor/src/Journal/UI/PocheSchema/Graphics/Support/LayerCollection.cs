/*
 * Holds the layers of a view in an ArrayList and fans out paint, data-change and resize
 * notifications to every layer, while mouse input goes only to the active one. ZOrder is assigned
 * on insertion and the list is re-sorted through each layer's IComparable, so list order follows
 * ZOrder after each add.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
	public class LayerCollection:ArrayList,IDisposable
	{
		//Index is considered as the zorder
		public LayerCollection()
		{

		}
		/// <summary>
		/// The new layer gets ZOrder Count+1 before it is added, so the first layer gets 1, the
		/// second 2; Sort then orders by ZOrder via each layer's CompareTo.
		/// </summary>
		public void AddLayer(ILayer layer)
		{
			layer.ZOrder = this.Count+1;
			this.Add(layer);
			this.Sort();			
		}

		public ILayer LayerAt(int index)
		{
			return this[index] as ILayer;
		}

		/// <summary>
		/// Disposes every layer before emptying the list.
		/// </summary>
		public void Dispose() 
		{
			foreach (ILayer layer in  this) 
			{
				layer.Dispose();
			}
			this.Clear();
		}

		/// <summary>
		/// Returns the first layer of that type in list order, or null when none matches.
		/// </summary>
		public ILayer GetLayer(LayerType t)
		{
			foreach (ILayer layer in this) 
			{
				if (layer.GetLayerType() == t)
					return layer;
			}

			return null;
		}

		public ArrayList GetAllLayers(LayerType t)
		{
			ArrayList ll = new ArrayList();
			foreach (ILayer layer in this) 
			{
				if (layer.GetLayerType() == t)
					ll.Add(layer);
			}

			return ll;
		}

		/// <summary>
		/// Paints visible layers in list order, so layers later in the list draw over earlier ones.
		/// </summary>
		public void NotifyPaint(PaintEventArgs e)
		{
			foreach(ILayer l in this) 
			{
				if (l.Visible)
					l.NotifyPaint(e);				
			}
		}
		/// <summary>
		/// Every element must be a BasicLayer for this cast; with no active layer, the layer at
		/// index 0 receives mouse input.
		/// </summary>
		public ILayer GetActiveLayer() 
		{
			foreach(Layers.BasicLayer l in this)
			{
				if (l.IsActive)
					return l;
			}
			return this.LayerAt(0);
		}

		public void NotifyMouseUp(MouseEventArgs e)
		{
			ILayer activeLayer = GetActiveLayer();
			if (activeLayer != null)
				activeLayer.NotifyMouseUp(e);
		}

		public void NotifyMouseDown(MouseEventArgs e)
		{
			ILayer activeLayer = GetActiveLayer();
			if (activeLayer != null)
				activeLayer.NotifyMouseDown(e);
		}

		public void NotifyMouseMove(MouseEventArgs e)
		{
			ILayer activeLayer = GetActiveLayer();
			if (activeLayer != null)
				activeLayer.NotifyMouseMove(e);
		}

		public void NotifyMouseWheel(MouseEventArgs e)
		{
			ILayer activeLayer = GetActiveLayer();
			if (activeLayer != null)
				activeLayer.NotifyMouseWheel(e);
		}
		public void NotifyDataChange(Events.DataChangedEventArgs e)
		{
			foreach(Layers.BasicLayer l in this)
			{
				l.NotifyDataChange(e);
			}
		}
		public void NotifyResize(EventArgs e)
		{
			foreach(Layers.BasicLayer l in this)
			{
				l.NotifyResize(e);
			}
		}

	}
}
