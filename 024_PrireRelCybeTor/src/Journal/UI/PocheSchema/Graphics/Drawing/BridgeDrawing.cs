/*
 * Draws the 16x16 bridge cell next to one tooth. Horizontal stubs run from the centre to the left
 * and/or right edge. On a tooth that is not deleted, a vertical stub also runs from the centre to
 * the top edge in upper-jaw views and to the bottom edge otherwise. The marked flags live on the
 * BridgeObject and are read and written through it. Repaints are requested by raising Invalidated
 * with the client rectangle: from ToggleMarks, from a change to IsActive, and from the
 * BridgeObject's ValuesChanged event. Parent must be a layer whose own Parent supplies the current
 * view and the drawing helper.
 */
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing
{
	public class BridgeDrawing : BasicDrawing
	{
		private BridgeObject _bridgeObject;
		private bool _isDeletedTooth;
		private bool _isActive;
		private bool _isMouseOver;

		private ViewType CurrentView
		{
			get
			{
				return this.Parent.Parent.CurrentView;
			}
		}
		
		public BridgeObject BridgeObject
		{
			get
			{
				return _bridgeObject;
			}
			set
			{
				_bridgeObject = value;
				// Through this subscription, every ValuesChanged on the assigned object triggers
				// Invalidate. A null value throws here.
				_bridgeObject.ValuesChanged += new EventHandler(_bridgeObject_ValuesChanged);
			}
		}

		public event InvalidateEventHandler Invalidated;

		public BridgeDrawing(BridgeObject bo, ILayer parent)
		{
			// BridgeObject must be set before the position is computed, because CalcBridgePoint
			// reads its Tooth.
			this.BridgeObject = bo;			
			// will be sitting using the same layer as the teeth and other stuff
			this.Parent = parent;
			Point pos = PocheUtils.CalcBridgePoint(this.BridgeObject.Tooth, parent.Parent);			
			InitDrawing(pos);
		}

		public void InitDrawing(Point location)
		{
			// create the graphics for the bridge
			Left =location.X;
			Top = location.Y;
			Width = 16;
			Height = 16;
			this.Visible = true;
			this.IsDeletedTooth = false;
			// The outline is built from the bounds set just above. Changing Left or Top later does
			// not rebuild it.
			CreateGraphics();
		}
		
		private void CreateGraphics()
		{
			GraphicsPath = getPath();
		}

		public bool IsDeletedTooth
		{
			get
			{
				return _isDeletedTooth;
			}
			set
			{
				_isDeletedTooth = value;
			}
		}

		public bool IsActive
		{
			get
			{
				return _isActive;
			}
			set
			{
				// Invalidate fires only on a real change, so repeated assignments of the same
				// value cause no repaint.
				bool previous = _isActive;
				_isActive = value;
				if (previous != _isActive)
				{
					Invalidate();
				}
			}
		}

		public bool IsMouseOver
		{
			get
			{
				return _isMouseOver;
			}
			set
			{
				// The cursor is changed only on the transition into or out of the cell.
				bool previous = _isMouseOver;
				_isMouseOver = value;
				if (previous != _isMouseOver)
				{
					if (_isMouseOver)
					{
						this.Parent.SetCursor(Cursors.Hand);

					}
					else
					{
						this.Parent.SetCursor(Cursors.Arrow); 
					}
				}
			}
		}
		

		public bool IsLeftMarked
		{
			get
			{
				return BridgeObject.IsLeftMarked;
			}
			set
			{
				BridgeObject.IsLeftMarked = value;
			}
		}

		public bool IsRightMarked
		{
			get
			{
				return BridgeObject.IsRightMarked;
			}
			set
			{
				BridgeObject.IsRightMarked = value;
			}
		}

		public override void Draw(System.Drawing.Graphics g)
		{
			// Unlike the base class, the outline is drawn only while the cell is active. Otherwise
			// only the marks show.
			if (Visible)
			{
				DrawBridgeMarks(g);
				if (IsActive)
				{
					this.DrawActiveBorder(g);
				}
			}
		}
		
		private void DrawBridgeMarks(System.Drawing.Graphics g)
		{
			Pen p;
			if (IsActive)
			{
				p = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.BridgeIncomplete);
			}
			else
			{
				p = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.Bridge);
			}

			// draw the bridge marks
			if (!IsDeletedTooth)
			{
				if (IsLeftMarked || IsRightMarked)
				{
					// With Left 100 and Top 50 the centre is (108,58), so the upper-jaw stub runs
					// from (108,50) to (108,58).
					if (CurrentView == ViewType.UpperJaw_FrontView || CurrentView == ViewType.UpperJaw_RearView)
					{
						// up
						g.DrawLine(p, (Left + Right)/2, Top, (Left + Right)/2, (Top + Bottom)/2);
					}
					else
					{// down
						g.DrawLine(p, (Left + Right)/2, Bottom, (Left + Right)/2, (Top + Bottom)/2);
					}
				}
			}
			// With the same numbers, the left stub runs from (100,58) to (108,58) and the right
			// stub from (108,58) to (116,58).
			if (IsLeftMarked)
			{
				g.DrawLine(p, Left, (Top + Bottom)/2, (Left + Right)/2, (Top + Bottom)/2);
			}
			if (IsRightMarked)
			{
				g.DrawLine(p, (Left + Right)/2, (Top + Bottom)/2, Right, (Top + Bottom)/2);
			}
			p.Dispose();
		}

		private void DrawActiveBorder(System.Drawing.Graphics g)
		{
			GraphicsPath path = GetGraphicsPath();
			Pen p = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.BridgePlaceHolder);
			g.DrawPath(p, path);
			p.Dispose();
		}
		
		private GraphicsPath getPath()
		{
			GraphicsPath gp = new GraphicsPath();
			gp.AddPolygon(getPoints());
			return gp;
		}

		private Point[] getPoints()
		{
			// Subtracting 1 keeps the outline on the cell's last pixels: with Left 100, Width 16
			// the x range is 100..115.
			return new Point[]	{
								   new Point(Left, Top), 
								   new Point(Right -1, Top), 
								   new Point(Right - 1, Bottom -1), 
								   new Point(Left, Bottom - 1)
							   };
		}

		public void Invalidate()
		{
			// With no subscribers the request is dropped.
			if (Invalidated != null)
			{
				InvalidateEventArgs args = new InvalidateEventArgs(GetClientRect());
				Invalidated(this, args);
			}
		}

		public void ToggleMarks()
		{
			// A deleted tooth switches between both marks and none. A single mark becomes both.
			if (IsDeletedTooth)
			{// only check left and right
				if (IsLeftMarked && IsRightMarked)
				{
					this.IsLeftMarked = false;
					this.IsRightMarked = false;
				}
				else
				{
					this.IsLeftMarked = true;
					this.IsRightMarked = true;
				}
			}
			else
			{
				// Otherwise the cycle is none, left, both, right only, none: each step changes one
				// flag.
				if (IsLeftMarked && IsRightMarked)
				{
					this.IsLeftMarked = false;
				}
				else if (IsLeftMarked)
				{
					this.IsRightMarked = true;
				}
				else if (IsRightMarked)
				{
					this.IsRightMarked = false;
				}
				else
				{
					this.IsLeftMarked = true;
				}
			}
			// The cell is redrawn here whether or not the flag changes also raise ValuesChanged.
			Invalidate();
		}

		private void _bridgeObject_ValuesChanged(object sender, EventArgs e)
		{
			this.Invalidate();
		}
	}
}
