/*
 * Draws one bridge marker per tooth of the current view and the connecting lines between
 * neighbouring markers. The BridgeDrawing list is built lazily from the active data set's
 * BridgeObjects, looked up by tooth name, and is rebuilt on resize and on tooth position changes.
 * A mouse-up toggles the marks of the drawing under the pointer, and mouse moves update hover
 * state only while the layer is active. Redraw requests from each drawing are turned into a region
 * and passed on through the base layer's Invalidated event.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
	/// <summary>
	/// Bridge Layer. 
	/// </summary>
	public class BridgeLayer : BasicLayer
	{
		/// <summary>
		/// BridgeDrawing instances in the order PocheUtils.GetToothNames returns; null until
		/// calculateBridgePoints first runs, and adjacency in this list decides which pairs get a
		/// connecting line.
		/// </summary>
		ArrayList bridgePoints;
		Pen dashedPen;

		public BridgeLayer(ILayerManager parent) : base(parent)
		{			
			dashedPen = new Pen(Brushes.Red, -1);
			dashedPen.DashStyle = DashStyle.DashDotDot;
		}

		public override void InitializeLayer()
		{
		}

		/// <summary>
		/// Disposes the drawings only if they were ever built, then the dashed pen created in the
		/// constructor.
		/// </summary>
		public override void Dispose()
		{
			base.Dispose();
			if (bridgePoints != null)
			foreach (BridgeDrawing bd in bridgePoints) 
			{
				bd.Dispose();
			}
			dashedPen.Dispose();
		}

		/// <summary>
		/// Guide lines are drawn before the connectors, so the connecting lines paint over the
		/// drawings.
		/// </summary>
		public override  void Draw(System.Drawing.Graphics g)
		{
			//redraw.
			if (bridgePoints == null)
				this.calculateBridgePoints();

			DrawBridgeGuideLines(g);			
			DrawBridges(g);
		}
		private void DrawBridges(System.Drawing.Graphics g)
		{
			Pen p;
			// The pen type depends on whether the layer is active; the pen is created on every
			// draw and disposed at the end of the method.
			if (this.IsActive)
			{
				p = this.Parent.DrawingHelper.CreatePen(DrawingTypes.BridgeIncomplete);
			}
			else 
			{				
				p = this.Parent.DrawingHelper.CreatePen(DrawingTypes.Bridge);
			}
			
			// Each drawing is paired with the next one, so the last drawing starts no line; a line
			// runs from the left drawing's right edge at its vertical middle to the right
			// drawing's left edge, e.g. Right 100, Top 10, Bottom 30 starts at (100, 20).
			for(int i=0; i<bridgePoints.Count; i++)
			{
				BridgeDrawing left = (BridgeDrawing) bridgePoints[i];
				if (i < bridgePoints.Count-1) 
				{
					BridgeDrawing right = (BridgeDrawing) bridgePoints[i+1];
					// Both facing marks set gives a solid line in the chosen pen; only one of them
					// set gives a dashed red line.
					if (left.IsRightMarked && right.IsLeftMarked) 
					{
						g.DrawLine(p, left.Right, (left.Top+left.Bottom)/2, right.Left, (right.Top+right.Bottom)/2);						
					}
					else 
					{
						if (left.IsRightMarked) 
							g.DrawLine(dashedPen, left.Right, (left.Top+left.Bottom)/2, right.Left, (right.Top+right.Bottom)/2);						
						if (right.IsLeftMarked) 
							g.DrawLine(dashedPen, left.Right, (left.Top+left.Bottom)/2, right.Left, (right.Top+right.Bottom)/2);						
					}
				}
			}
			p.Dispose();
			
		}
		private void DrawBridgeGuideLines(System.Drawing.Graphics g)
		{
			foreach(BridgeDrawing bd in this.bridgePoints)
			{
				bd.Draw(g);
			}
		}

		public override void NotifyMouseUp(MouseEventArgs e)
		{
			
			// Only the first drawing containing the point is toggled; a click on empty space
			// changes nothing.
			BridgeDrawing bd = this.HitTest(new Point(e.X, e.Y));
			if (bd != null)
				bd.ToggleMarks();
		}

		private BridgeDrawing HitTest(Point point)
		{
			if (bridgePoints == null)
				return null;
			foreach (BridgeDrawing d in bridgePoints) 
			{
				if (d.ContainsPoint(point))
				{
					return d;
				}
			}
			return null;
		}

		public override void NotifyMouseMove(MouseEventArgs e)
		{
			if (this.bridgePoints == null)
				return;
			// Hover flags are updated only while the layer is active.
			if (this.IsActive) 
			{
				Point p = new Point (e.X, e.Y);
				foreach(BridgeDrawing d in this.bridgePoints)
				{
					d.IsMouseOver = d.ContainsPoint(p);
				}
			}
		}

		public override void Activate()
		{
			base.Activate();
			// The drawings must exist before they can be flagged active, so they are built here if
			// Draw has not run yet.
			if (this.bridgePoints == null)
				this.calculateBridgePoints();
			foreach (BridgeDrawing d in this.bridgePoints)
			{
				d.IsActive = true;
			}
		}

		public override void DeActivate()
		{
			base.DeActivate();
			if (this.bridgePoints != null)
			foreach (BridgeDrawing d in this.bridgePoints)
			{
				d.IsActive= false;
			}
		}
		
		/// <summary>
		/// The base call first resizes the layer to its container, then the drawings are rebuilt,
		/// replacing every BridgeDrawing instance.
		/// </summary>
		public override void NotifyResize(EventArgs e)
		{
			base.NotifyResize (e);
			this.calculateBridgePoints();
		}

		public override void NotifyToothPisitionChange()
		{
			this.calculateBridgePoints();
		}

		public override LayerType GetLayerType()
		{
			return LayerType.Bridge;
		}

		/// <summary>
		/// Only the first drawing whose BridgeObject.Tooth equals the name is updated, which
		/// requires the drawings to have been built.
		/// </summary>
		protected override void OnToothDelete(string toothName, bool isDeleted)
		{
			foreach (BridgeDrawing bd in bridgePoints)
			{		
				if (bd.BridgeObject.Tooth.Equals(toothName))
				{
					bd.IsDeletedTooth = isDeleted;
					break;
				}
			}
		}

		/// <summary>
		/// Creates one drawing per tooth name of the parent's current view and hooks its
		/// Invalidated event before adding it.
		/// </summary>
		private void calculateBridgePoints()
		{
			string[] toothNames = PocheUtils.GetToothNames(this.Parent.CurrentView);
			bridgePoints = new ArrayList();
			foreach (string tooth in toothNames)
			{
				BridgeDrawing bd = new BridgeDrawing(
					(BridgeObject) this.Parent.PocheDataManager.ActiveDataSet.BridgeObjects[tooth],
					this);
				
				bd.Parent = this;
				bd.Invalidated += new InvalidateEventHandler(BridgeDrawing_Invalidated);
				bridgePoints.Add(bd);
			}
		}

		/// <summary>
		/// Wraps the drawing's bounds, widened by 50 pixels to the left, in a region and raises it
		/// as this layer's invalidation.
		/// </summary>
		private void BridgeDrawing_Invalidated(object sender, InvalidateEventArgs e)
		{
			BridgeDrawing bd = (BridgeDrawing) sender;
			GraphicsPath pth = new GraphicsPath();
			pth.AddRectangle(new Rectangle(bd.Left-50, bd.Top, bd.Right+50, bd.Bottom));
			Region r =  new Region(pth);
			Invalidate(r);
		}  
		
	}
}
