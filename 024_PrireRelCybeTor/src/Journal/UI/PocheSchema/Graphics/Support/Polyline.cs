/*
 * Stores the vertices of one numbered line and draws them. Point coordinates are cached and
 * refreshed only by Offset.
 */
using System.Collections;
using System.Drawing;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
	public class Polyline
	{
		/// <summary>
		/// Index under which PolylineCollection stores this line.
		/// </summary>
		public int polyline;
		private ArrayList _Vertices;
		/// <summary>
		/// Cached copy of the vertex points, built on first read of Points.
		/// </summary>
		private PointF[] _points;

		public Polyline(int index)
		{
			polyline = index;
			Vertices = new ArrayList();						
		}	

		public ArrayList Vertices
		{
			get{return this._Vertices;}
			set{this._Vertices = value;}
		}

		


		private PointF[] getPoints()
		{ 
			ArrayList pl = new ArrayList();
			foreach (Vertex v in Vertices) 
			{
				pl.Add(v.Point);
			}
			return  (PointF[]) pl.ToArray(typeof(PointF));
		}

		/// <summary>
		/// Shifts every vertex, then rebuilds the cached point array.
		/// </summary>
		public void Offset(float _x, float _y)
		{
			foreach(Vertex v in this.Vertices) 
			{
				v.Offset(_x,_y);
			}
			this.Points = this.getPoints();
		}

		public PointF[] Points
		{
			get
			{
				if (_points == null)
					_points = this.getPoints();
				return this._points;
			}

			set
			{
				this._points = value;
			}
		}
		/// <summary>
		/// Nothing is drawn for fewer than two vertices; two give a straight segment, three or more
		/// a smooth curve through all points.
		/// </summary>
		public void Draw(System.Drawing.Graphics g, Pen pen)
		{
			if (Vertices.Count >1) 
			{
				if (Vertices.Count ==2) 
				{
					g.DrawLines(pen, Points);
				}
				else 
				{
					g.DrawCurve(pen,Points);	
				}
			}
		}

	}
}
