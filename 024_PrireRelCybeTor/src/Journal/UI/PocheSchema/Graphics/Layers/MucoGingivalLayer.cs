/*
 * Edits and draws the mucogingival line as an editable contour. When a tooth contour point is set
 * up, its second and third movable points come from the default cement line mapped for the parent
 * view, and the third point's X is moved midway into the gap before the next tooth. BindData
 * overwrites the positions with values from the active data set's Muco measure object for the
 * current view. Draw joins the points in order with straight segments and extends both ends by 20
 * pixels.
 */
using System;
using System.Drawing;
using System.Collections;

using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support ;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing ;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums ;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
	/// <summary>
	/// Summary description for MucoGingivalLayer.
	/// </summary>
	public class MucoGingivalLayer : EditableContourLayer
	{
		public MucoGingivalLayer( ILayerManager parent ) : base( parent )
		{
			
		}
	
		#region Abstract Methods
		public override LayerType GetLayerType()
		{
			return LayerType.MucoGingival ;
		}

		/// <summary>
		/// Any exception is only written to the console, which leaves the point with whatever was
		/// set before the failure.
		/// </summary>
		protected override void InitContourPoint( ContourPoint cp )
		{
			try
			{
				Hashtable movables = DefaultValues.GetMappedDefaultCementLine(this.Parent);
				if( movables.ContainsKey( cp.Location ) && cp.IsTooth() )
				{
					Point[] p = (Point[])movables[ cp.Location ] ;
					// Movable ".2" takes array element 1 and ".3" takes element 2; ".1" is not
					// seeded here.
					cp.SetMovableObject( cp.Location + ".2" , p[1] );

					// corrections. cp3 need to be map to the middle of tooth and next tooth
					Point pt3 = p[2];
					// Null when there is no next tooth, and in that case ".3" is left unset.
					int? intXvalue = CalcCP( cp.Location );
					if (intXvalue != null)
					{
						pt3.X = (int)intXvalue;
						cp.SetMovableObject( cp.Location + ".3" , ( pt3 ) );
					}
				}
			}
			catch( Exception ex)
			{
				System.Console.Write( ex );
			}
		}
		
		/// <summary>
		/// Tooth points take three values (".1" to ".3"), other points take one value keyed by the
		/// location itself. The check skips binding when the returned object's type or view does
		/// not match.
		/// </summary>
		protected override void BindData( Support.ContourPoint cp )
		{
			MeasureObject mo = Parent.PocheDataManager.ActiveDataSet.GetMeasureObject( PocheObjectTypes.Muco , this.Parent.CurrentView );
			// We verify whether data object matches the layer
			if( mo.ObjectType == PocheObjectTypes.Muco && mo.View == this.Parent.CurrentView )
			{
				if( cp.IsTooth() )
				{
					cp.UpdateMovableObject( cp.Location + ".1" , mo.GetPixelValue( cp.Location+ ".1" ) , true );
					cp.UpdateMovableObject( cp.Location + ".2" , mo.GetPixelValue( cp.Location+ ".2" ) , true );
					cp.UpdateMovableObject( cp.Location + ".3" , mo.GetPixelValue( cp.Location+ ".3" ) , true );
				}
				else
				{
					int h = mo.GetPixelValue( cp.Location );
					cp.UpdateMovableObject( cp.Location , h , true );
				}
			}
		}
		#endregion

		#region cp offset calculation

		/// <summary>
		/// Takes the midpoint of the gap using integer division; for example, Right 100 and next
		/// Left 107 give 100 + 7/2 = 103.
		/// </summary>
		private int? CalcCP(string toothName)
		{
			int? cp3Value = null;
			// Get next Tooth
			
			string nextTooth = CalcNextTooth( toothName );
			if(! string.IsNullOrEmpty( nextTooth ) )
			{
				Rectangle crt = (Rectangle)Parent.ToothBounds[ toothName ];
				Rectangle nxt = (Rectangle)Parent.ToothBounds[ nextTooth ];
				cp3Value = crt.Right + ( nxt.Left - crt.Right)/2;
			}
			return cp3Value ;
		}
		/// <summary>
		/// Index 16 is treated as the last tooth; incrementing it to 17 returns an empty string.
		/// </summary>
		private string CalcNextTooth(string tooth) // returns an empty string if calc impossible
		{
			int currentIndex = PocheUtils.CalcToothIndex( tooth ) ;
			currentIndex ++ ;
			if(currentIndex <= 16 )
				return PocheUtils.CalcToothNameFromIndex( currentIndex , this.Parent.CurrentView );
			else
				return "" ;
		}

		#endregion
		#region overrides

		/// <summary>
		/// A pen is created for each draw and disposed at the end. The first point gets a 20-pixel
		/// lead-in to its left and the last point a lead-out to its right, and a single point gets
		/// both.
		/// </summary>
		public override void Draw(System.Drawing.Graphics g)
		{
			_pen = Parent.DrawingHelper.CreatePen( DrawingTypes.Muco );

			for( int i = 0 ; i<this.alcp.Count; i++)
			{
				ContourPoint c = (ContourPoint)alcp[i] ;
				
				if( i == 0 )
				{	
					Point pt = c.GetFirst();
					pt.X = pt.X - 20;
					g.DrawLine( Pen ,
								pt ,
								c.GetFirst()  );
				}

				if( i == (alcp.Count - 1 ) )
				{	
					Point pt = c.GetLast();
					pt.X = pt.X + 20;
					g.DrawLine( Pen ,
								pt ,
								c.GetLast()  );
				}
				
				c.DrawCurve( g , Pen , IsActive , IsEditable() );

				// Joins the last position of this point to the first position of the next one, so
				// the curve is drawn in the list's order.
				if( i < ( alcp.Count - 1 ) )
				{
					ContourPoint next = (ContourPoint)alcp[i+1] ;
					g.DrawLine( Pen ,
							   c.GetLast() ,
							   next.GetFirst()  );
				}

			}
		
			_pen.Dispose();
		}
		#endregion
	}
}
