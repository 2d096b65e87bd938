/*
 * Holds one point of a numbered polyline, parsed from strings or given directly. Every change made
 * through its methods refreshes the cached Point.
 */
using System;
using System.Drawing;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
	public class Vertex
	{
		public int vertex;
		public float x;
		public float y;
		public int polyline;

		private PointF _point;
		public Vertex(string sVertex, string sX, string sY, string sPolyline)
		{
			vertex = GetInt (sVertex);
			x = GetFloat(sX);
			y = GetFloat(sY);			
			polyline = GetInt(sPolyline);
			this.OnChange();
		}

		/// <summary>
		/// Keeps Point in step with x and y; assigning the public fields directly does not refresh
		/// it.
		/// </summary>
		private void OnChange()
		{
			this.Point = new PointF (x,y);
		}
		public Vertex(int vertex, float x, float y, int polyline)
		{
			this.vertex = vertex;
			this.x = x;
			this.y = y;
			this.polyline = polyline;
			this.OnChange();
		}

		public void Offset(float _x, float _y)
		{
			x+=_x;			
			y+=_y;
			this.OnChange();			
		}

		/// <summary>
		/// Reflects x through the vertical line at linex: linex 100, x 30 gives 70.
		/// </summary>
		public void Mirror(int linex)
		{
			x = linex - x;
			//y stays.
			this.OnChange();
		}

		/// <summary>
		/// Cuts the text at the first dot instead of rounding, so "12.7" parses as 12.
		/// </summary>
		public static int GetInt(string s)
		{
			if (s.IndexOf(".") > -1) 
			{
				s = s.Substring(0, s.IndexOf("."));
			}
			return int.Parse(s, PocheUtils.NumberFormat);			
		}

		
		public static float GetFloat(string s)
		{
			return float.Parse(s, PocheUtils.NumberFormat);			
		}

		public PointF Point
		{
			get{return this._point;}
			set{this._point = value;}
		}

	}
}
