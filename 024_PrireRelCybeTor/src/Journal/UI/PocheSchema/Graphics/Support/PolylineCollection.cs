/*
 * Groups vertices into polylines in a Hashtable keyed by polyline index, creating each polyline on
 * the first vertex that names it. It also shifts every polyline at once and computes the bounding
 * box of all vertices.
 */
using System;
using System.Collections;
using System.Drawing;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
	public class PolylineCollection:Hashtable
	{
		public PolylineCollection()
		{
		}

		/// <summary>
		/// Hashtable.Add throws if a polyline with the same index is already present.
		/// </summary>
		public void Add(Polyline line)
		{
			base.Add(line.polyline,  line);			
		}

		/// <summary>
		/// Vertices are appended in arrival order, which becomes the drawing order of their
		/// polyline.
		/// </summary>
		public void Add(Vertex v)
		{
			Polyline p;
			if (this.ContainsKey(v.polyline))
			{
				p = (Polyline) base[v.polyline];
			}
			else 
			{
				p = new Polyline(v.polyline);
				this.Add(p);
			}
			p.Vertices.Add(v);
		}

		public void Offset(int x, int y)
		{
			foreach ( Polyline p in this.Values) 
			{
				p.Offset(x,y);
			}
		}

		/// <summary>
		/// Vertices (1, 2) and (4, 7) give RectangleF(1, 2, 3, 5); with no vertices the extremes
		/// stay at float.MaxValue and float.MinValue, giving negative infinite width and height.
		/// </summary>
		public RectangleF CalcBounds()
		{
			PointF minBounds = new PointF(float.MaxValue, float.MaxValue);
			PointF maxBounds = new PointF(float.MinValue, float.MinValue);
			foreach (Polyline p in new ArrayList(Values)) 
			{
				foreach (Vertex v in p.Vertices) 
				{
					minBounds.X = (float)Math.Min(minBounds.X, v.x);
					minBounds.Y = (float)Math.Min(minBounds.Y, v.y);

					maxBounds.X = (float)Math.Max(maxBounds.X, v.x);
					maxBounds.Y = (float)Math.Max(maxBounds.Y, v.y);
				}
			}

			return new RectangleF(
				minBounds.X, minBounds.Y, 
				maxBounds.X - minBounds.X, maxBounds.Y - minBounds.Y);
		}


	}
}
