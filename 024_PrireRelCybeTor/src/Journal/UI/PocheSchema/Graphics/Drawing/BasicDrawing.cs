/*
 * Models one drawable shape: integer bounds, a GraphicsPath outline, a visibility flag, a free Tag
 * and an owning layer. Right and Bottom are computed from Left/Top plus Width/Height. Draw strokes
 * the path with a pen from the owning layer's parent helper, so Parent must be assigned before a
 * visible instance is drawn. Subclasses replace the outline through the GraphicsPath setter, and
 * Dispose releases whichever path is current.
 */
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing
{
	public class BasicDrawing : IDisposable
	{
		private int _left;
		private int _top;
		private int _width;
		private int _height;
		private object _tag;
		private GraphicsPath _graphicsPath;
		private bool _visible;		
		private ILayer _Parent;
	
		public int Left
		{
			get
			{
				return _left;
			}
			set
			{
				_left = value;
			}
		}

		public int Top
		{
			get
			{
				return _top;
			}
			set
			{
				_top = value;
			}
		}
		public int Right
		{
			get
			{
				return Left + Width;
			}
		}

		public int Bottom
		{
			get
			{
				return Top + Height;
			}
		}

		public int Width
		{
			get
			{
				return _width;
			}
			set
			{
				_width = value;
			}
		}

		public int Height
		{
			get
			{
				return _height;
			}
			set
			{
				_height = value;
			}
		}

		public object Tag
		{ 
			get
			{
				return _tag;
			}
			set
			{
				_tag = value;
			}
		}


		public GraphicsPath GetGraphicsPath()
		{
			return _graphicsPath;
		}
		
		public GraphicsPath GraphicsPath
		{
			get
			{
				return _graphicsPath;
			}
			set
			{
				_graphicsPath = value;
			}
		}

		public bool Visible
		{
			get
			{
				return _visible;
			}
			set
			{
				_visible = value;
			}
		}
		
		public Rectangle GetClientRect()
		{
			// Right - Left and Bottom - Top equal Width and Height, so Left 10, Width 16 gives
			// Right 26 and a rectangle width of 16.
			return new Rectangle(Left, Top, Right - Left, Bottom - Top);
		}

		public BasicDrawing()
		{		
			// The path starts empty, so ContainsPoint is false until a subclass assigns a real
			// outline.
			_graphicsPath = new GraphicsPath();
			Left = Top = Width = Height = 0;
		}

		public virtual void Draw(System.Drawing.Graphics g)
		{
			if (Visible)
			{
				// Parent is the layer and Parent.Parent its manager, which supplies the drawing
				// helper.
				Pen p = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.Black);
				// draw the graphics path
				g.DrawPath(p, GetGraphicsPath());
			}
		}
		
		
		public bool ContainsPoint(Point pt)
		{
			GetGraphicsPath();
			// IsVisible tests the filled interior of the path, not just its outline.
			return this.GetGraphicsPath().IsVisible(pt);			
		}

		public virtual void Dispose()
		{
			// The null check covers a path that was set to null through the GraphicsPath setter.
			if (_graphicsPath != null)
			{
				_graphicsPath.Dispose();
			}
		}

		#region ILayer Members
		public ILayer Parent
		{
			get
			{
				return _Parent;
			}
			set
			{
				_Parent = value;
			}
		}
		#endregion
	}
}
